' Fills a Crystal Reports result page for up to four channels and shows it in the form's viewer.
' Load first calls InitialReport, which creates the CRDisplayResultReport, binds the channel
' images from the picture table for option_ID, and stores the report in the document field. Load
' then sets every named report parameter from shared globals: per-channel rhythm figures from
' myArr and myArr2, before- and after-eat values, reaction ratios and patient details. Only after
' that does it assign the report to the viewer. FormClosed detaches and disposes that same
' document, so the field is the one piece of state all three handlers share.
Imports CrystalDecisions.Shared

Public Class frmDisplayResultReport
    Private Sub frmDisplayResultReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Must run before any SetParameterValue call below, because it is what assigns document;
        ' without it every call would be made on Nothing.
        Call InitialReport()    '初始化报表的数据
        Dim params As New CrystalDecisions.Shared.ParameterFields '参数集声明
        Dim param As New CrystalDecisions.Shared.ParameterValues  '参数
        Dim value As New CrystalDecisions.Shared.ParameterDiscreteValue '固定值
        Dim field As New CrystalDecisions.Shared.ParameterField '字段
        Dim rangeValue As New CrystalDecisions.Shared.ParameterRangeValue '范围参数值

        '报表界面显示数值
        Dim ID, name, mariage, birthday, time, bar, high, gender, HJS As String
        Dim BeforeEatF(), BeforeEatP(), AfterEatF(), AfterEatP(), RPText() As String

        ' Upper bound 3 gives indices 0 to 3, one slot per channel, matching the loop and the
        ' fixed parameter suffixes.
        ReDim BeforeEatF(3)
        ReDim BeforeEatP(3)
        ReDim AfterEatF(3)
        ReDim AfterEatP(3)
        ReDim RPText(3)         '分析结果-餐后反应比率

        For i = 0 To 3 Step 1
            ' A channel is shown only if it is both analysed and selected; otherwise all five of
            ' its cells print "-".
            If AnalyseChannel(i) And bChannelSelectedSample(i) Then
                BeforeEatF(i) = BeforeEat_cpm(i).ToString
                BeforeEatP(i) = BeforeEat_ds(i).ToString
                ' After-eat values of exactly 0 print as an empty cell rather than "0", while
                ' before-eat values are printed even when zero. For example, AfterEat_cpm(2) = 0
                ' leaves DF7 blank.
                If AfterEat_cpm(i) = 0 Then
                    AfterEatF(i) = ""
                Else
                    AfterEatF(i) = AfterEat_cpm(i).ToString
                End If

                If AfterEat_ds(i) = 0 Then
                    AfterEatP(i) = ""
                Else
                    AfterEatP(i) = AfterEat_ds(i).ToString
                End If

                ' A zero reaction ratio is likewise shown blank, which distinguishes it from "-"
                ' for an unused channel.
                If RP(i) = 0 Then
                    RPText(i) = ""
                Else
                    RPText(i) = RP(i).ToString
                End If
            Else
                BeforeEatF(i) = "-"
                BeforeEatP(i) = "-"
                AfterEatF(i) = "-"
                AfterEatP(i) = "-"
                RPText(i) = "-"
            End If
        Next
        '填充报表各自数据
        document.SetParameterValue("normal1", myArr(0, 0))
        document.SetParameterValue("brady1", myArr(0, 1))
        document.SetParameterValue("tahcy1", myArr(0, 2))
        document.SetParameterValue("arrhythmia1", myArr(0, 3))
        document.SetParameterValue("ICF1", myArr(0, 4))
        document.SetParameterValue("ICP1", myArr(0, 5))
        document.SetParameterValue("SDF1", myArr(0, 6))
        document.SetParameterValue("SDP1", myArr(0, 7))
        document.SetParameterValue("DF1", BeforeEatF(0))
        document.SetParameterValue("DP1", BeforeEatP(0))
        ' When AfterEatDataIndex is not positive, "-" replaces the ratio even if RPText held a
        ' number or a blank.
        If AfterEatDataIndex > 0 Then
            document.SetParameterValue("RP1", RPText(0))
        Else
            document.SetParameterValue("RP1", "-")
        End If

        document.SetParameterValue("normal2", myArr(1, 0))
        document.SetParameterValue("brady2", myArr(1, 1))
        document.SetParameterValue("tahcy2", myArr(1, 2))
        document.SetParameterValue("arrhythmia2", myArr(1, 3))
        document.SetParameterValue("ICF2", myArr(1, 4))
        document.SetParameterValue("ICP2", myArr(1, 5))
        document.SetParameterValue("SDF2", myArr(1, 6))
        document.SetParameterValue("SDP2", myArr(1, 7))
        document.SetParameterValue("DF2", BeforeEatF(1))
        document.SetParameterValue("DP2", BeforeEatP(1))
        If AfterEatDataIndex > 0 Then
            document.SetParameterValue("RP2", RPText(1))
        Else
            document.SetParameterValue("RP2", "-")
        End If

        document.SetParameterValue("normal3", myArr(2, 0))
        document.SetParameterValue("brady3", myArr(2, 1))
        document.SetParameterValue("tahcy3", myArr(2, 2))
        document.SetParameterValue("arrhythmia3", myArr(2, 3))
        document.SetParameterValue("ICF3", myArr(2, 4))
        document.SetParameterValue("ICP3", myArr(2, 5))
        document.SetParameterValue("SDF3", myArr(2, 6))
        document.SetParameterValue("SDP3", myArr(2, 7))
        document.SetParameterValue("DF3", BeforeEatF(2))
        document.SetParameterValue("DP3", BeforeEatP(2))
        If AfterEatDataIndex > 0 Then
            document.SetParameterValue("RP3", RPText(2))
        Else
            document.SetParameterValue("RP3", "-")
        End If

        document.SetParameterValue("normal4", myArr(3, 0))
        document.SetParameterValue("brady4", myArr(3, 1))
        document.SetParameterValue("tahcy4", myArr(3, 2))
        document.SetParameterValue("arrhythmia4", myArr(3, 3))
        document.SetParameterValue("ICF4", myArr(3, 4))
        document.SetParameterValue("ICP4", myArr(3, 5))
        document.SetParameterValue("SDF4", myArr(3, 6))
        document.SetParameterValue("SDP4", myArr(3, 7))
        document.SetParameterValue("DF4", BeforeEatF(3))
        document.SetParameterValue("DP4", BeforeEatP(3))
        If AfterEatDataIndex > 0 Then
            document.SetParameterValue("RP4", RPText(3))
        Else
            document.SetParameterValue("RP4", "-")
        End If

        ' Suffixes 5 to 8 repeat channels 0 to 3 using myArr2 and after-eat values. So channel 2's
        ' before-eat frequency lands in DF3 and its after-eat frequency in DF7.
        document.SetParameterValue("normal5", myArr2(0, 0))
        document.SetParameterValue("brady5", myArr2(0, 1))
        document.SetParameterValue("tahcy5", myArr2(0, 2))
        document.SetParameterValue("arrhythmia5", myArr2(0, 3))
        document.SetParameterValue("ICF5", myArr2(0, 4))
        document.SetParameterValue("ICP5", myArr2(0, 5))
        document.SetParameterValue("SDF5", myArr2(0, 6))
        document.SetParameterValue("SDP5", myArr2(0, 7))
        ' The same AfterEatDataIndex gate used for RP decides whether the after-eat cells show
        ' data or "-".
        If AfterEatDataIndex > 0 Then
            document.SetParameterValue("DF5", AfterEatF(0))
            document.SetParameterValue("DP5", AfterEatP(0))
        Else
            document.SetParameterValue("DF5", "-")
            document.SetParameterValue("DP5", "-")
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
            document.SetParameterValue("DF6", AfterEatF(1))
            document.SetParameterValue("DP6", AfterEatP(1))
        Else
            document.SetParameterValue("DF6", "-")
            document.SetParameterValue("DP6", "-")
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
            document.SetParameterValue("DF7", AfterEatF(2))
            document.SetParameterValue("DP7", AfterEatP(2))
        Else
            document.SetParameterValue("DF7", "-")
            document.SetParameterValue("DP7", "-")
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
            document.SetParameterValue("DF8", AfterEatF(3))
            document.SetParameterValue("DP8", AfterEatP(3))
        Else
            document.SetParameterValue("DF8", "-")
            document.SetParameterValue("DP8", "-")
        End If


        '诊断结果数据
        document.SetParameterValue("病人姓名", r_name)
        document.SetParameterValue("性别", r_gender)
        document.SetParameterValue("身高", r_high)
        document.SetParameterValue("体重", r_bar)
        document.SetParameterValue("病人编号", r_ID)
        document.SetParameterValue("婚否", r_mariage)
        document.SetParameterValue("操作日期", option_date)
        document.SetParameterValue("住院号", p_hospitalID)
        document.SetParameterValue("主诉", p_remark)

        document.SetParameterValue("ReportTitle", ReportTitelValue)

        '设定显示
        CrystalReportViewer1.ReportSource = document
        CrystalReportViewer1.Zoom(100)

    End Sub

    ''' <summary>
    ''' 取得数据集
    ''' </summary>
    Private Function GetDataSet(ByVal strSql As String, ByVal name As String, ByVal keyValue As String) As DataSet
        ' The connection is opened per call and closed in Finally, which runs on both the
        ' successful return and the error path.
        Dim objConn As New OleDbConnection(strConnAccess)
        Dim ds As New DataSet
        Try
            objConn.Open()
            Dim da As New OleDbDataAdapter
            da = New OleDbDataAdapter(strSql, objConn)
            ' OleDb ignores the placeholder name and matches by order, so this one value binds to
            ' the single "?" in the query; Nothing becomes an empty string.
            da.SelectCommand.Parameters.AddWithValue("?", If(keyValue, ""))
            ' The DataTable is created under the caller-supplied name, here "DTImage".
            da.Fill(ds, name)
            Return ds
        Catch ex As Exception
            ' On any failure the user sees the exception text and the caller receives Nothing
            ' rather than an exception.
            MessageBox.Show("连接失败：" + ex.Message, "错误信息", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        Finally
            objConn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Always returns True. If the image query fails, the report is still created and stored
    ''' without a data source, so Load can still set parameters and show it.
    ''' </summary>
    Private Function InitialReport() As Object
        Dim cDS As New DataSet                         '显示数据集
        Dim cStrSQL As String

        cStrSQL = "select 通道1分析图,通道2分析图,通道3分析图,通道4分析图 from picture " &
                  "where 操作编号= ?"
        cDS = GetDataSet(cStrSQL, "DTImage", CStr(option_ID))

        '实例化水晶表
        Dim crt As New CRDisplayResultReport
        ' Binding is skipped when GetDataSet returned Nothing, leaving the report's own data
        ' source untouched.
        If cDS IsNot Nothing Then
            crt.SetDataSource(cDS)
        End If
        crt.PrintOptions.PaperSize = PaperSize.PaperA4
        'SummaryInfo 属性提供报表主题、主体、作者等信息，这些信息以后可以用来搜索报表。
        document = crt
        document.SummaryInfo.ReportTitle = "诊断报告"
        ' Sets the third parameter field by position to a fixed string, before Load assigns the
        ' named parameters.
        crt.SetParameterValue(2, "fgjddrj")

        Return True
    End Function

    Private Sub frmDisplayResultReport_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The viewer's source is cleared before disposal so it no longer refers to the disposed
        ' report. Resetting the field to Nothing makes a repeated close skip this block.
        If document IsNot Nothing Then
            CrystalReportViewer1.ReportSource = Nothing
            document.Dispose()
            document = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Created in InitialReport, filled and shown in Load, disposed in FormClosed; Nothing before
    ''' load and after close.
    ''' </summary>
    Private document As CrystalDecisions.CrystalReports.Engine.ReportDocument
End Class

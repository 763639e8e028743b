' Builds and shows a printable diagnostic report in a Crystal Reports viewer from analysis results
' and patient data held in shared module variables, and exports it as a Word document. On load,
' InitialReport first picks a report layout and paper size, binds the analysis images and an
' optional signature image, and returns a layout key through a ByRef argument. The load handler
' then turns the four channels' values into text and sets the report parameters; the layout key
' decides which patient, advice, subtitle and warning parameters are set. GetFieldValue and
' GetDataString turn shared values into display text. The export handler either writes the file to
' a configured report folder and records it in a Report table, or lets the user pick a file name.
Imports System.Data.OleDb

Public Class frmDataAnalyseReport
    ''' <summary>
    ''' The report shown and exported by this form; InitialReport assigns it, so it is Nothing until
    ''' the load handler has called InitialReport.
    ''' </summary>
    Private document As CrystalDecisions.CrystalReports.Engine.ReportDocument
    ''' <summary>
    ''' Created at the start of the load handler; GetFieldValue uses it to work out ages and the
    ''' export handler uses it to run the insert.
    ''' </summary>
    Private instclsPublic As clsPublic
    ''' <summary>
    ''' Returns 0 for an empty string, for "-" (the placeholder used for channels that are off) and
    ''' for any text Single.Parse rejects, so "3.5" gives 3.5 and "abc" gives 0.
    ''' </summary>
    Private Function GetmyArrValue(ByVal s As String) As Single

        '函数功能：根据字符串获取小数目值，字符串可以为空、数字、字母表示的数字

        '输入参数：字符串

        '输出参数：小数目值

        GetmyArrValue = 0.0

        If (s = "" Or s = "-") Then
            GetmyArrValue = 0.0
        Else

            Try
                GetmyArrValue = Single.Parse(s)
            Catch ex As Exception
                GetmyArrValue = 0.0
            End Try

        End If

    End Function
    ''' <summary>
    ''' Fills every report parameter and then binds the report to the viewer. InitialReport has to
    ''' run first because it creates the document and sets szhospitalName, which the Select Case
    ''' blocks below test.
    ''' </summary>
    Private Sub frmDataAnalyseReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim szhospitalName As String
        Dim BeforeEat_cpm() As String
        Dim AfterEat_cpm() As String
        Dim Ratio_cpm() As String
        Dim BeforeEat_ds() As String
        Dim AfterEat_ds() As String
        Dim myIndex As Integer
        Dim normalWaveTile As String
        Dim AfterString As String

        instclsPublic = New clsPublic

        Dim myParamFields As New CrystalDecisions.Shared.ParameterFields    '检验报告参数域对象
        Dim myPValues As New CrystalDecisions.Shared.ParameterValues        '报告参数域的值的对象，包含一个
        Dim myValue1 As New CrystalDecisions.Shared.ParameterDiscreteValue  '单个的值
        Dim myField As New CrystalDecisions.Shared.ParameterField           '报告参数对象，包含值集合
        Dim myRange As New CrystalDecisions.Shared.ParameterRangeValue
        ' szhospitalName comes back ByRef as "evvelor", "telvilix" or "general"; "guangdong" is
        ' tested below but is never assigned here.
        Call InitialReport(szhospitalName)

        BeforeEat_cpm = New String(3) {"", "", "", ""}      '餐前cpm
        BeforeEat_ds = New String(3) {"", "", "", ""}       '餐前ds
        AfterEat_cpm = New String(3) {"", "", "", ""}       '餐后cpm
        AfterEat_ds = New String(3) {"", "", "", ""}        '餐后ds
        Ratio_cpm = New String(3) {"", "", "", ""}          '比值  
        ' A channel gets values only when it is both an analysis channel and a selected sample
        ' channel; otherwise all five of its cells become "-". For a channel that is on, an
        ' after-meal value or ratio of 0 becomes an empty string rather than "0".
        For myIndex = 0 To 3
            '将标准通道个数动态改为4个
            If AnalyseChannel(myIndex) And bChannelSelectedSample(myIndex) Then
                BeforeEat_cpm(myIndex) = Module1.BeforeEat_cpm(myIndex).ToString     '餐前cpm对应通道
                BeforeEat_ds(myIndex) = Module1.BeforeEat_ds(myIndex).ToString       '餐前ds
                If Module1.AfterEat_cpm(myIndex) = 0 Then
                    AfterEat_cpm(myIndex) = ""       '餐后cpm
                Else
                    AfterEat_cpm(myIndex) = Module1.AfterEat_cpm(myIndex).ToString
                End If


                If Module1.AfterEat_ds(myIndex) = 0 Then     '餐后ds
                    AfterEat_ds(myIndex) = ""
                Else
                    AfterEat_ds(myIndex) = Module1.AfterEat_ds(myIndex).ToString

                End If

                If RP(myIndex) = 0 Then
                    Ratio_cpm(myIndex) = ""
                Else
                    Ratio_cpm(myIndex) = RP(myIndex).ToString
                End If
            Else
                BeforeEat_cpm(myIndex) = "-"
                BeforeEat_ds(myIndex) = "-"
                AfterEat_cpm(myIndex) = "-"
                AfterEat_ds(myIndex) = "-"
                Ratio_cpm(myIndex) = "-"
            End If
        Next

        '慢波比例
        normalWaveTile = "慢波比例(>" + NormalWavePercent.ToString + "%)"
        ' The slow-wave column heading includes the configured threshold, e.g. NormalWavePercent =
        ' 10 gives "慢波比例(>10%)".
        Me.document.SetParameterValue("normalWavePercent", normalWaveTile)

        '1
        Me.document.SetParameterValue("normal1", GetDataString(myArr(0, 0)))
        Me.document.SetParameterValue("brady1", GetDataString(myArr(0, 1)))
        Me.document.SetParameterValue("tahcy1", GetDataString(myArr(0, 2)))
        Me.document.SetParameterValue("arrhythmia1", GetDataString(myArr(0, 3)))
        Me.document.SetParameterValue("ICF1", GetDataString(myArr(0, 4)))
        Me.document.SetParameterValue("ICP1", GetDataString(myArr(0, 5)))
        Me.document.SetParameterValue("SDF1", GetDataString(myArr(0, 6)))
        Me.document.SetParameterValue("SDP1", GetDataString(myArr(0, 7)))
        Me.document.SetParameterValue("DF1", GetDataString(BeforeEat_cpm(0)))
        Me.document.SetParameterValue("DP1", GetDataString(BeforeEat_ds(0)))
        ' The ratio is shown only when AfterEatDataIndex is greater than 0; otherwise it is forced
        ' to "-", whatever the loop computed.
        If AfterEatDataIndex > 0 Then
            Me.document.SetParameterValue("RP1", Ratio_cpm(0))
        Else
            Me.document.SetParameterValue("RP1", "-")
        End If

        '5
        Me.document.SetParameterValue("normal5", GetDataString(myArr2(0, 0)))
        Me.document.SetParameterValue("brady5", GetDataString(myArr2(0, 1)))
        Me.document.SetParameterValue("tahcy5", GetDataString(myArr2(0, 2)))
        Me.document.SetParameterValue("arrhythmia5", GetDataString(myArr2(0, 3)))
        Me.document.SetParameterValue("ICF5", GetDataString(myArr2(0, 4)))
        Me.document.SetParameterValue("ICP5", GetDataString(myArr2(0, 5)))
        Me.document.SetParameterValue("SDF5", GetDataString(myArr2(0, 6)))
        Me.document.SetParameterValue("SDP5", GetDataString(myArr2(0, 7)))
        If AfterEatDataIndex > 0 Then
            ' Here the after-meal values go through GetDataString, so an empty cell prints "-".
            ' For parameters 6 to 8 further down they are passed unchanged, so an empty cell
            ' prints blank.
            Me.document.SetParameterValue("DF5", GetDataString(AfterEat_cpm(0)))
            Me.document.SetParameterValue("DP5", GetDataString(AfterEat_ds(0)))
        Else
            Me.document.SetParameterValue("DF5", "-")
            Me.document.SetParameterValue("DP5", "-")
        End If

        '2
        Me.document.SetParameterValue("normal2", GetDataString(myArr(1, 0)))
        Me.document.SetParameterValue("brady2", GetDataString(myArr(1, 1)))
        Me.document.SetParameterValue("tahcy2", GetDataString(myArr(1, 2)))
        Me.document.SetParameterValue("arrhythmia2", GetDataString(myArr(1, 3)))
        Me.document.SetParameterValue("ICF2", GetDataString(myArr(1, 4)))
        Me.document.SetParameterValue("ICP2", GetDataString(myArr(1, 5)))
        Me.document.SetParameterValue("SDF2", GetDataString(myArr(1, 6)))
        Me.document.SetParameterValue("SDP2", GetDataString(myArr(1, 7)))
        Me.document.SetParameterValue("DF2", GetDataString(BeforeEat_cpm(1)))
        Me.document.SetParameterValue("DP2", GetDataString(BeforeEat_ds(1)))
        If AfterEatDataIndex > 0 Then
            Me.document.SetParameterValue("RP2", Ratio_cpm(1))
        Else
            Me.document.SetParameterValue("RP2", "-")
        End If


        '6
        Me.document.SetParameterValue("normal6", GetDataString(myArr2(1, 0)))
        Me.document.SetParameterValue("brady6", GetDataString(myArr2(1, 1)))
        Me.document.SetParameterValue("tahcy6", GetDataString(myArr2(1, 2)))
        Me.document.SetParameterValue("arrhythmia6", GetDataString(myArr2(1, 3)))
        Me.document.SetParameterValue("ICF6", GetDataString(myArr2(1, 4)))
        Me.document.SetParameterValue("ICP6", GetDataString(myArr2(1, 5)))
        Me.document.SetParameterValue("SDF6", GetDataString(myArr2(1, 6)))
        Me.document.SetParameterValue("SDP6", GetDataString(myArr2(1, 7)))
        If AfterEatDataIndex > 0 Then
            Me.document.SetParameterValue("DF6", AfterEat_cpm(1))
            Me.document.SetParameterValue("DP6", AfterEat_ds(1))
        Else
            Me.document.SetParameterValue("DF6", "-")
            Me.document.SetParameterValue("DP6", "-")
        End If

        '3
        Me.document.SetParameterValue("normal3", GetDataString(myArr(2, 0)))
        Me.document.SetParameterValue("brady3", GetDataString(myArr(2, 1)))
        Me.document.SetParameterValue("tahcy3", GetDataString(myArr(2, 2)))
        Me.document.SetParameterValue("arrhythmia3", GetDataString(myArr(2, 3)))
        Me.document.SetParameterValue("ICF3", GetDataString(myArr(2, 4)))
        Me.document.SetParameterValue("ICP3", GetDataString(myArr(2, 5)))
        Me.document.SetParameterValue("SDF3", GetDataString(myArr(2, 6)))
        Me.document.SetParameterValue("SDP3", GetDataString(myArr(2, 7)))
        Me.document.SetParameterValue("DF3", GetDataString(BeforeEat_cpm(2)))
        Me.document.SetParameterValue("DP3", GetDataString(BeforeEat_ds(2)))

        If AfterEatDataIndex > 0 Then
            Me.document.SetParameterValue("RP3", Ratio_cpm(2))
        Else
            Me.document.SetParameterValue("RP3", "-")
        End If

        '7
        Me.document.SetParameterValue("normal7", GetDataString(myArr2(2, 0)))
        Me.document.SetParameterValue("brady7", GetDataString(myArr2(2, 1)))
        Me.document.SetParameterValue("tahcy7", GetDataString(myArr2(2, 2)))
        Me.document.SetParameterValue("arrhythmia7", GetDataString(myArr2(2, 3)))
        Me.document.SetParameterValue("ICF7", GetDataString(myArr2(2, 4)))
        Me.document.SetParameterValue("ICP7", GetDataString(myArr2(2, 5)))
        Me.document.SetParameterValue("SDF7", GetDataString(myArr2(2, 6)))
        Me.document.SetParameterValue("SDP7", GetDataString(myArr2(2, 7)))
        If AfterEatDataIndex > 0 Then
            Me.document.SetParameterValue("DF7", AfterEat_cpm(2))
            Me.document.SetParameterValue("DP7", AfterEat_ds(2))
        Else
            Me.document.SetParameterValue("DF7", "-")
            Me.document.SetParameterValue("DP7", "-")
        End If

        '4
        Me.document.SetParameterValue("normal4", GetDataString(myArr(3, 0)))
        Me.document.SetParameterValue("brady4", GetDataString(myArr(3, 1)))
        Me.document.SetParameterValue("tahcy4", GetDataString(myArr(3, 2)))
        Me.document.SetParameterValue("arrhythmia4", GetDataString(myArr(3, 3)))
        Me.document.SetParameterValue("ICF4", GetDataString(myArr(3, 4)))
        Me.document.SetParameterValue("ICP4", GetDataString(myArr(3, 5)))
        Me.document.SetParameterValue("SDF4", GetDataString(myArr(3, 6)))
        Me.document.SetParameterValue("SDP4", GetDataString(myArr(3, 7)))
        Me.document.SetParameterValue("DF4", GetDataString(BeforeEat_cpm(3)))
        Me.document.SetParameterValue("DP4", GetDataString(BeforeEat_ds(3)))
        If AfterEatDataIndex > 0 Then
            Me.document.SetParameterValue("RP4", Ratio_cpm(3))
        Else
            Me.document.SetParameterValue("RP4", "-")
        End If

        '8
        Me.document.SetParameterValue("normal8", GetDataString(myArr2(3, 0)))
        Me.document.SetParameterValue("brady8", GetDataString(myArr2(3, 1)))
        Me.document.SetParameterValue("tahcy8", GetDataString(myArr2(3, 2)))
        Me.document.SetParameterValue("arrhythmia8", GetDataString(myArr2(3, 3)))
        Me.document.SetParameterValue("ICF8", GetDataString(myArr2(3, 4)))
        Me.document.SetParameterValue("ICP8", GetDataString(myArr2(3, 5)))
        Me.document.SetParameterValue("SDF8", GetDataString(myArr2(3, 6)))
        Me.document.SetParameterValue("SDP8", GetDataString(myArr2(3, 7)))
        If AfterEatDataIndex > 0 Then
            Me.document.SetParameterValue("DF8", AfterEat_cpm(3))
            Me.document.SetParameterValue("DP8", AfterEat_ds(3))
        Else
            Me.document.SetParameterValue("DF8", "-")
            Me.document.SetParameterValue("DP8", "-")
        End If

        ' Each layout defines its own parameter set, so each branch sets only the names that exist
        ' in the report InitialReport picked. Setting a name here means it must be defined in that
        ' layout.
        Select Case szhospitalName
            Case "evvelor", "telvilix"
                Me.document.SetParameterValue("病人姓名", r_name)
                Me.document.SetParameterValue("性别", r_gender)
                Me.document.SetParameterValue("出生年月", p_BirthYear)
                Me.document.SetParameterValue("身高", r_high)
                Me.document.SetParameterValue("体重", r_bar)
                Me.document.SetParameterValue("病人编号", r_ID)
                Me.document.SetParameterValue("婚否", r_mariage)
                Me.document.SetParameterValue("操作日期", option_date)


                Me.document.SetParameterValue("住院号", p_hospitalID)
                Me.document.SetParameterValue("主诉", p_mainStatus)
                Me.document.SetParameterValue("申请科室", p_SHENGQING)
                Me.document.SetParameterValue("床号", p_BedNumber)

                ' The "evvelor" layout gets no applying-doctor parameter; only "telvilix" sets it
                ' in this branch.
                If szhospitalName <> "evvelor" Then
                    Me.document.SetParameterValue("申请医生", p_ApplyDoctor)
                End If

            Case "guangdong"
                Me.document.SetParameterValue("病人姓名", r_name)
                Me.document.SetParameterValue("性别", r_gender)
                Me.document.SetParameterValue("年龄", p_age)
                Me.document.SetParameterValue("身高", r_high)
                Me.document.SetParameterValue("体重", r_bar)
                Me.document.SetParameterValue("病人编号", r_ID)
                Me.document.SetParameterValue("婚否", r_mariage)
                Me.document.SetParameterValue("操作日期", option_date)

                Me.document.SetParameterValue("住院号", p_hospitalID)
                Me.document.SetParameterValue("主诉", p_mainStatus)
                Me.document.SetParameterValue("申请科室", p_SHENGQING)
                Me.document.SetParameterValue("执行科室", p_ZHIXING)
            ' The general layouts get a single text block of patient fields instead of separate
            ' parameters; the fields and their order come from PatientFieldSetRead.
            Case "general"
                Dim mydata As New clsPublic
                Dim PatientString As String = ""
                Dim count As Integer = 0
                Dim labelWidth As Integer = 13
                'B5报告病人信息居左，列宽不同
                If (ReportPageSize = "B5") Then
                    ' On B5 each value column is 11 characters wide instead of 13, since the
                    ' patient block there is left-aligned.
                    labelWidth = 11
                End If

                Dim myPatientFieldSetList As List(Of clsPublic.patientFieldSet) = New List(Of clsPublic.patientFieldSet)()

                myPatientFieldSetList = mydata.PatientFieldSetRead()
                If (Not myPatientFieldSetList Is Nothing) Then
                    For Each mydataRow As clsPublic.patientFieldSet In myPatientFieldSetList
                        If (mydataRow.reportShow = True) Then
                            ' Renames two stored field names to the short labels, and
                            ' GetFieldValue accepts these short names. Only height and weight get
                            ' a separate label with units, while their lookup keeps the plain
                            ' name.
                            mydataRow.fieldName = mydataRow.fieldName.Replace("病人编号", "编号").Replace("病人名称", "姓名")
                            Dim labelString As String = mydataRow.fieldName
                            If (mydataRow.fieldName = "身高" Or mydataRow.fieldName = "体重") Then
                                labelString = mydataRow.fieldName.Replace("身高", "身高(cm)").Replace("体重", "体重(kg)")
                            End If
                            count += 1
                            ' Each shown field adds a label of width 10 with a full-width colon,
                            ' then its value at labelWidth. For example, six shown fields give
                            ' four on the first line, a CRLF, then two on the second.
                            PatientString += mydata.GetSpaceString(mydata.GetLabelText(labelString) + "：", 10) + _
                                             mydata.GetSpaceString(GetFieldValue(mydataRow.fieldName), labelWidth)
                            If (count Mod 4 = 0) Then
                                PatientString += vbCrLf
                            End If
                        End If
                    Next
                End If
                Me.document.SetParameterValue("病人信息", PatientString)
                Me.document.SetParameterValue("操作日期", option_date)

            Case Else

        End Select

        ' An empty diagnosis only warns; the report is still built and shown, with an empty
        ' result.
        If (diagnose_result = "" Or diagnose_result Is Nothing) Then
            MessageBox.Show("诊断结果为空，请输入结果后再打印，", "预览报告_提示", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If

        Me.document.SetParameterValue("结果", diagnose_result)

        ' AfterString is the heading text for the advice section; it is cleared when the advice is
        ' blank or only spaces. doctor_advice itself is also reset to "", which changes the shared
        ' value.
        AfterString = "医生建议"
        If (Trim(doctor_advice) = "") Then
            AfterString = ""
            doctor_advice = ""
        End If

        Select Case szhospitalName
            ' Only the general and "evvelor" layouts have an advice-heading parameter, and it is
            ' filled only when ReportiRecommanded is 1; the other two layouts set nothing here.
            Case "general", "evvelor"
                If (ReportiRecommanded = 1) Then
                    Me.document.SetParameterValue("医生建议", AfterString)
                Else
                    Me.document.SetParameterValue("医生建议", "")
                End If

            Case "guangdong", "telvilix"

        End Select

        Me.document.SetParameterValue("ReportTitle", ReportTitelValue)
        ' The "guangdong" layout has no subtitle parameter, so it is skipped for that key.
        If (szhospitalName <> "guangdong") Then
            Me.document.SetParameterValue("ReportSubTitle", ReportSubTitleValue)

        End If


        If (ReportiRecommanded = 1) Then
            Me.document.SetParameterValue("建议", doctor_advice)
        Else
            Me.document.SetParameterValue("建议", "")
        End If

        ' The picture signature is hidden, by setting its width to 0, unless both ReportSign and
        ' ReportPictureSign are true. The object is looked up in "Section3" by name, and the
        ' Nothing check guards layouts where it is missing.
        If Not ReportSign Or Not ReportPictureSign Then       '如果是使用文字签名，隐藏图形签名
            Dim mainSec As CrystalDecisions.CrystalReports.Engine.Section = Me.document.ReportDefinition.Sections.Item("Section3")
            Dim numSign As CrystalDecisions.CrystalReports.Engine.BlobFieldObject = mainSec.ReportObjects.Item("图片签名1")
            If Not numSign Is Nothing Then
                numSign.Width = 0
            End If
        End If

        ' The text signature is filled only when signing is on and text signing is chosen;
        ' otherwise the parameter is set to an empty string so it prints blank.
        If (ReportSign And ReportTextSign) Then
            Me.document.SetParameterValue("txtDoctorSign", ReportTextSignContent)
        Else
            Me.document.SetParameterValue("txtDoctorSign", "")
        End If

        Dim InforString As String
        InforString = "检测结果仅供临床医师参考。需结合受试者临床表现及其他检查结果，由专业人员进行综合分析解释。"
        ' The warning notice parameter is left unset for "guangdong"; for the other layouts,
        ' ReportiWarningInfo = 1 shows the fixed notice and any other value blanks it.
        If (szhospitalName <> "guangdong") Then
            If (ReportiWarningInfo = 1) Then
                Me.document.SetParameterValue("txtWarningInfo", InforString)
            Else
                Me.document.SetParameterValue("txtWarningInfo", "")
            End If
        End If

        '无节律比例修改
        If (ReportNoRate) Then
            Dim N13 As CrystalDecisions.CrystalReports.Engine.TextObject =
                        Me.document.ReportDefinition.ReportObjects.Item("Text19")

            If Not N13 Is Nothing Then
                N13.Text = "无节律比例"
            End If
        End If
        ' The source is assigned only after all parameters are set, so the viewer renders with the
        ' final values; the zoom is then set to 100 percent.
        CrystalReportViewer1.ReportSource = document

        CrystalReportViewer1.Zoom(100)
    End Sub

    ''' <summary>
    ''' Maps a patient field name, including the short or unit-bearing variants, to the matching
    ''' shared module value. Unknown names return "".
    ''' </summary>
    Private Function GetFieldValue(ByVal fieldName As String) As String
        Dim value As String = fieldName
        Select Case value
            Case "病人名称", "姓名"
                Return r_name
            Case "性别"
                Return r_gender
            Case "出生年月"
                Return p_BirthYear
            Case "年龄"
                If (r_age <> Nothing) Then
                    ' Strips the "(月龄)" marker so the rest can be converted to a number; this
                    ' rewrites the shared r_age value.
                    r_age = r_age.Replace("(月龄)", "")
                End If
                If (r_age = "") Then
                    Return r_age
                End If
                Dim age As Integer
                age = r_age
                ' A birth value longer than 4 characters is taken as a full date, and the age is
                ' recalculated from it: in months when p_Baby is "是", otherwise in years. If that
                ' call throws, the age converted from r_age is kept.
                If (Len(p_BirthYear) > 4) Then
                    Try
                        If (p_Baby = "是") Then
                            age = instclsPublic.GetAgeMonth(p_BirthYear)
                        Else
                            age = instclsPublic.GetAge(p_BirthYear)
                        End If
                    Catch ex As Exception

                    End Try
                End If
                If (CStr(age) <> "") Then
                    ' Infant ages are in months and shown as years plus months: 30 gives "2岁6月",
                    ' 24 gives "2岁", 8 gives "8月". Other ages get "岁", e.g. 35 gives "35岁".
                    If (p_Baby = "是") Then
                        If (age >= 12) Then
                            If (age Mod 12 = 0) Then
                                Return age \ 12 & "岁"
                            Else
                                Return age \ 12 & "岁" & age Mod 12 & "月"
                            End If
                        Else
                            Return age & "月"
                        End If
                    Else
                        Return age & "岁"
                    End If
                Else
                    Return ""
                End If
            Case "身高(cm)", "身高"
                Return r_high
            Case "体重(kg)", "体重"
                Return r_bar
            Case "病人编号", "编号"
                Return r_ID
            Case "婚否"
                Return r_mariage
            Case "操作日期"
                Return option_date
            Case "住院号"
                Return p_hospitalID
            Case "主要症状"
                Return p_mainStatus
            Case "申请科室"
                Return p_SHENGQING
            Case "执行科室"
                Return p_ZHIXING
            Case "登记日期"
                Return p_RegisterDate
            Case "床号"
                Return p_BedNumber
            Case "申请医生"
                Return p_ApplyDoctor
            Case "门诊号"
                Return p_OutpatientNum
            Case "联系方式"
                Return p_phone
            Case "住址"
                Return p_Address
            Case "备注"
                Return p_remark
            Case "ID号"
                Return p_IDNO
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Turns empty or whitespace-only text into the "-" placeholder so blank cells print a dash;
    ''' any other text is returned unchanged, including "-".
    ''' </summary>
    Private Function GetDataString(ByVal szData As String) As String

        If (Trim(szData) = "") Then
            Return "-"
        Else
            Return szData
        End If
    End Function
    ''' <summary>
    ''' Fills a DataSet table called name from strSql using the strConnAccess connection string. On
    ''' any error it shows the message and returns Nothing, so callers must check for Nothing. The
    ''' connection is closed in Finally in both cases.
    ''' </summary>
    Private Function GetDataSet(ByVal strSql As String, ByVal name As String) As DataSet
        Dim strConn As String         '连接字符串
        Dim myDataSet As DataSet


        strConn = strConnAccess
        Dim conn As OleDbConnection = New OleDbConnection(strConn)
        Dim da As OleDbDataAdapter = New OleDbDataAdapter
        myDataSet = New DataSet
        Try
            conn.Open()

            da = New OleDbDataAdapter(strSql, conn)
            da.Fill(myDataSet, name)

        Catch ex As Exception
            MessageBox.Show("连接失败：" & ex.Message, "错误信息", MessageBoxButtons.OK, MessageBoxIcon.Error)
            myDataSet = Nothing
        Finally
            conn.Close()
        End Try
        Return myDataSet
    End Function
    ''' <summary>
    ''' Picks and creates the report layout, binds the image data to it, stores it in document and
    ''' sets the layout key through szhospitalName; it always returns True.
    ''' </summary>
    Private Function InitialReport(ByRef szhospitalName As String)
        Dim selected_dsImage As DSImage
        Dim bySign() As Byte
        ' Missing analysis images only raise a notice; the report is still built with empty image
        ' fields.
        If (selected_pictb1 Is Nothing And selected_pictb2 Is Nothing) Then
            MessageBox.Show("报告未发现分析图", "InitialReport_Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' With picture signing on, the whole signature bitmap under the startup folder's Report
        ' folder is read into bySign. If the file is missing, the user is told and the form is
        ' closed.
        If (ReportSign And ReportPictureSign) Then
            Dim filename As String
            filename = System.Windows.Forms.Application.StartupPath + "/Report/doctorsign.bmp"
            If Not System.IO.File.Exists(filename) Then
                MessageBox.Show("医生签名图片不存在，请设置医生签名！", "信息提示...", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Close()
            Else
                Dim stream As New System.IO.FileStream(filename, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                Dim br As New System.IO.BinaryReader(stream)
                bySign = br.ReadBytes(stream.Length)
                br.Close()
                stream.Close()
            End If
        End If

        selected_dsImage = New DSImage
        ' A single row holds both analysis images and the signature bytes; every layout below is
        ' bound to this same dataset.
        selected_dsImage.DTImage.AddDTImageRow(selected_pictb1, selected_pictb2, bySign)
        ' A title containing this text selects the evvelor layout on B5 paper.
        If ReportTitelValue.IndexOf("ralnera") >= 0 Then
            szhospitalName = "evvelor"
            Dim crTrendReport_evvelor As New CRDataAnalyseReport_evvelor
            crTrendReport_evvelor.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperB5

            crTrendReport_evvelor.SetDataSource(selected_dsImage)
            Me.document = crTrendReport_evvelor
        Else
            If ReportTitelValue.IndexOf("pelberex") >= 0 Then
                szhospitalName = "telvilix"

                Dim crTrendReport_telvilix As New CRDataAnalyseReport_telvilix
                crTrendReport_telvilix.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperB5

                crTrendReport_telvilix.SetDataSource(selected_dsImage)
                Me.document = crTrendReport_telvilix
            Else
                If signal_type > 0 Then       '心电数据，采用a4报告

                    Dim crMegReport_Electrical As New CRDataAnalyseReport_Electrical
                    szhospitalName = "general"
                    crMegReport_Electrical.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
                    crMegReport_Electrical.SetDataSource(selected_dsImage)
                    Me.document = crMegReport_Electrical

                Else
                    szhospitalName = "general"
                    ' The 16K layout keeps the paper size defined in the report itself, since no
                    ' PaperSize is set for it.
                    If (ReportPageSize = "16K") Then
                        Dim crTrendReport As New CRDataAnalyseReport_16K
                        crTrendReport.SetDataSource(selected_dsImage)
                        Me.document = crTrendReport
                    Else
                        If (ReportPageSize = "B5") Then
                            Dim crTrendReport As New CRDataAnalyseReport_B5
                            crTrendReport.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperB5

                            crTrendReport.SetDataSource(selected_dsImage)
                            Me.document = crTrendReport
                        Else
                            Dim crMegReport As New CRDataAnalyseReport
                            crMegReport.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4

                            crMegReport.SetDataSource(selected_dsImage)
                            Me.document = crMegReport
                        End If
                    End If
                End If


            End If

        End If
        ' Runs after every branch, so each layout's summary title is the same fixed text.
        document.SummaryInfo.ReportTitle = "诊断报告"
        Return True
    End Function

    ''' <summary>
    ''' Looks up the report folder configured for this device in another installation's database. It
    ''' returns Nothing when the registry value is missing, when no matching checked Setting row
    ''' exists, or on any exception.
    ''' </summary>
    Private Function GetMedHisReportPath() As String
        Dim registeHelper As RegisterHelper
        Dim equipRootPath As String
        Dim da As OleDbDataAdapter
        Dim ds As DataSet
        Dim connStr As String
        Dim conn As OleDbConnection
        Dim strsql As String
        Dim equipRootPathDB As String

        Try
            '读取安装路径
            registeHelper = New RegisterHelper()
            ' The install folder is read from the registry; the Jet database file GI.mdb under its
            ' Data folder holds the settings.
            equipRootPath = registeHelper.ReadRegistryValue("SOFTWARE\\MEDHIS", "StartupPath")
            If (Not equipRootPath Is Nothing) Then

                '读取数据库中安装路径
                connStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + equipRootPath + "\Data\GI.mdb"
                conn = New OleDbConnection(connStr)
                ds = New DataSet()
                ' Matches the Setting row by a fixed item code and item name with its checkbox
                ' set. All query values are constants, and Fill opens and closes the connection
                ' itself.
                da = New OleDbDataAdapter(String.Format("select * from Setting where 项目编码='{0}' and 项目名称='{1}' and 勾选项目=true", "MED00200", "胃电图仪"), conn)
                If (Not da Is Nothing) Then
                    da.Fill(ds, "Setting")
                    If (Not ds Is Nothing And ds.Tables("Setting").Rows.Count > 0) Then
                        ' Only the first matching row is used; its report path column is returned
                        ' as is.
                        equipRootPathDB = ds.Tables("Setting").Rows(0).Item("报告路径")
                        Return equipRootPathDB
                    End If
                End If


            End If

        Catch ex As Exception

        End Try
        Return Nothing

    End Function

    ''' <summary>
    ''' 报告导出
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        ' When the integration flag is on and an application ID exists, the report goes to the
        ' configured folder without a dialog and is recorded in the database; otherwise a Save
        ' dialog is used.
        If bMedHIS And ApplyID IsNot Nothing Then
            Dim repportPath As String
            Dim reportName As String
            Dim reportFullName As String
            Dim reportFullNameDis As String
            Dim result As String
            Dim sqlinsert As String
            '读取报告地址
            repportPath = GetMedHisReportPath()
            ' Stops the export when no report folder was found, so no file or database row is
            ' written.
            If String.IsNullOrEmpty(repportPath) Then
                MessageBox.Show("未找到报告路径，报告导出失败", "错误信息", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If

            '设置报告名
            reportName = r_ID + "-" + r_name + ApplyID
            '读取全名称
            reportFullName = repportPath + "\" + reportName + ".doc"
            ' Removes the application startup path from the full name to get the relative path
            ' stored in the database; a folder outside the startup path stays absolute.
            reportFullNameDis = reportFullName.Replace(System.Windows.Forms.Application.StartupPath, "")  '数据库相对路径，用于写入数据库

            '导出
            document.ExportToDisk(CrystalDecisions.Shared.ExportFormatType.WordForWindows, reportFullName)

            '更新数据库
            Try
                ' The insert stores a new GUID as ReportID, the option ID as study ID, today's
                ' date, the status "新建" and a timestamp. Single quotes in the name, path,
                ' application ID and diagnosis are doubled because the values are formatted
                ' straight into the SQL text.
                sqlinsert = "INSERT INTO Report(ReportID,StudyID,报告编号,报告路径,报告日期,报告状态,创建时间,申请单号,测压表现,诊断结果)" +
                            "VALUES('{0}','{1}','{2}','{3}','{4}','{5}','{6}','{7}','{8}','{9}')"
                ' In this argument order the diagnosis fills the 测压表现 column and the fixed
                ' reference notice fills 诊断结果.
                sqlinsert = String.Format(sqlinsert, Guid.NewGuid().ToString(), option_ID, Replace(reportName, "'", "''"), Replace(reportFullNameDis, "'", "''"), DateTime.Now.ToString("yyyy-MM-dd"), "新建", DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss"), Replace(ApplyID, "'", "''"), Replace(diagnose_result, "'", "''"), "检测结果仅供临床参考")
                result = instclsPublic.DataExecuteNonQuery(oleDbConnection1, sqlinsert)


            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString + vbLf + ex.StackTrace.ToString, "错误信息", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try

            ' This message follows the Try block, so it is also shown after an insert error has
            ' been reported.
            MessageBox.Show("报告导出成功", "提示")

        Else
            SaveFile.Filter = "Word Files (*.doc)|*.doc"
            ' The dialog's default file name joins the patient ID and name with a hyphen; the file
            ' is written only if the user confirms with OK.
            SaveFile.FileName = r_ID & "-" & r_name & ".doc"    '报告默认导出文件名：报告编号病人姓名
            Try
                If SaveFile.ShowDialog = DialogResult.OK Then   '判断导出界面
                    document.ExportToDisk(CrystalDecisions.Shared.ExportFormatType.WordForWindows, SaveFile.FileName)
                    MessageBox.Show("报告导出成功", "提示")
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString + vbLf + ex.StackTrace.ToString, "错误信息", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try
        End If
    End Sub

    Private exportPath As String
    Private myDiskFileDestinationOptions As CrystalDecisions.Shared.DiskFileDestinationOptions
    Private myExportOptions As CrystalDecisions.Shared.ExportOptions
End Class

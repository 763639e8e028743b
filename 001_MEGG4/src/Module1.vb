' Holds the program-wide state of a four-channel signal recording and analysis application as
' Public module fields, so every form and routine reads and writes the same values without passing
' an instance around. It groups the OLE DB objects for an Access database, acquisition and display
' buffers, FIR filter settings, per-channel analysis results, and patient and report fields, and
' declares two native registration entry points. Field initializers run in declaration order
' before the module is first used. So values derived from other fields (the page time, the report
' amplification array, the large buffers) take the values of the fields above them at that moment
' and are not recomputed later.
Imports System.Data.OleDb
Imports MedARMA.WaveProcessing.comm


Module Module1

    '----------------胃电 数据库连接[文件存储]变量-
    Public oleDbConnection1 As OleDbConnection
    ''' <summary>
    ''' The connection, data set, command, reader and adapter all start as Nothing, and any routine
    ''' that replaces one changes it for every other caller.
    ''' </summary>
    Public ds As DataSet
    Public oleDbCmd As oleDbCommand
    Public oleDbReader As OleDbDataReader
    Public oleDbAdp As OleDbDataAdapter

    '----------------胃电 数据库连接[使用SQL]变量
    Public strConncet As String
    ''' <summary>
    ''' Built once at module initialization from the startup folder, pointing at Data\GI.mdb beneath
    ''' it. The Jet 4.0 OLE DB provider exists only for 32-bit processes, so opening this string
    ''' fails in a 64-bit process.
    ''' </summary>
    Public strConnAccess As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\Data\GI.mdb"


    Public r_DisplayData(,) As Single
    Public r_DisplayDataIndex As Integer

    Public bAcquisitionSignal As Boolean = False '采集数据正常标志
    Public bViewSigal As Boolean = False '查看 数据 数据查看标志
    Public bDspSignal As Boolean = False
    Public bViewRun As Boolean = False '播放 数据 频图

    ''' <summary>
    ''' Starts at 10. display_page_time below is computed from it once, so later changes to fz do
    ''' not reach that field.
    ''' </summary>
    Public fz As Single = 10
    ''' <summary>
    ''' VB array sizes are upper bounds, so (3) gives 4 elements, matching channels = 4. Live samples
    ''' are divided by it, so it starts at 3500, the amplification the file reader takes when a file
    ''' stores none.
    ''' </summary>
    Public channel_apm() As Integer = New Integer(3) {3500, 3500, 3500, 3500}


    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '-----------------------
    Public Const BOXCAR As Integer = 1
    Public Const BARTLETT As Integer = 2
    Public Const HANNING As Integer = 3
    Public Const HAMMING As Integer = 4
    Public Const BLACKMAN As Integer = 5
    '' FIR filter types
    Public Const LP As Integer = 1
    ''' <summary>
    ''' The filter-type values reuse 1 to 4, which the window constants also use (HP equals
    ''' BARTLETT). A stored number only has meaning alongside which of m_nFilterType or
    ''' m_nWindowType holds it.
    ''' </summary>
    Public Const HP As Integer = 2
    Public Const BP As Integer = 3
    Public Const BS As Integer = 4
    '--------------
    Public m_pWindow() As Single
    ''' <summary>
    ''' Both coefficient arrays are Nothing until some routine allocates them.
    ''' </summary>
    Public m_pFir() As Single
    Public m_nFilterOrder As Integer = 50
    ''' <summary>
    ''' With these defaults the filter is low-pass, of order 50, with a Hanning window.
    ''' </summary>
    Public m_nFilterType As Integer = LP
    Public m_nWindowType As Integer = HANNING
    Public m_dblWl As Single = 0.2
    Public m_dblWh As Single = 0.5

    '
    Public pSignal(,) As Single
    Public pTag(,) As Integer



    Public Const SPeakLen As Integer = 100
    '------正常频率范围
    Public Const FrequencyOfAccendingColonLow As Integer = 10
    Public Const FrequencyOfAccendingColonHigh As Integer = 14
    Public Const FrequencyOfTransverseColonLow As Integer = 9
    Public Const FrequencyOfTransverseColonHigh As Integer = 15

    Public bFilter As Boolean = False
    '------------二通道信号分析中的互相关变量，两通道信号相关系数大小
    Public f_correlation() As Single = New Single(3) {}
    Public f_Amplitude() As Single = New Single(3) {}
    ''' <summary>
    ''' Unlike its neighbours, this array has no size and stays Nothing until assigned.
    ''' </summary>
    Public f_Hz() As Single
    Public f_CVV() As Single = New Single(3) {}
    ''' <summary>
    ''' Four elements, each with all numeric fields 0 and its f_Hz, f_A and f_EA arrays still
    ''' Nothing.
    ''' </summary>
    Public fAnalysisWave() As fAnalysisSingal = New fAnalysisSingal(3) {}


    Public LinkDeviceOK As Boolean = False
    Public sum() As Integer = New Integer(3) {}
    ''' <summary>
    ''' The value 4 matches the bound (3) of the per-channel arrays declared in this module.
    ''' </summary>
    Public channels As Integer = 4

    Public CD_time As String = ""
    Public filter_type As Integer
    Public filter_jie As Integer
    Public filter_max As Integer
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''' filter param
    '-----绘图变量
    Public rect As Rectangle
    Public bmp As Bitmap
    Public g As Graphics
    Public iWave_width, iWave_high As Integer
    Public br As System.IO.BinaryReader
    Public bw, autobw As System.IO.BinaryWriter
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''' report begin
    Public r_title As String
    Public r_version As String
    Public r_ID As String
    Public r_ID_before As String
    Public r_ID_After As String
    Public r_name As String
    Public r_gender As String
    Public r_age As String
    Public r_bar As String
    Public r_mariage As String
    Public r_high As String
    Public r_mainStatus As String
    Public r_fz As Single
    Public r_channels As Integer
    ''' <summary>
    ''' Arrays are reference types, so this holds the very array in channel_apm: writing
    ''' r_channel_apm(i) also changes channel_apm(i), until either field is given a different array.
    ''' </summary>
    Public r_channel_apm() As Integer = channel_apm
    Public r_OutpatientNum As String
    Public r_filter_type As Integer
    Public r_filter_jie As Integer
    Public r_filter_max As Integer
    Public r_CDtime As String
    Public r_status As Boolean
    Public r_Event_eat() As Integer
    Public r_Eventeat_index As Integer
    Public r_EatTime() As Integer
    Public r_Event_eat2() As Integer
    Public r_Eventeat_index2 As Integer
    Public r_EatTime2() As Integer
    Public r_dataStart As Integer = 0

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''' report end
    Public frm_x As Integer
    Public frm_y As Integer '-----鼠标定点x轴坐标
    Public line_dh_x As Integer
    Public bfrmDataviewbar As Boolean = False

    Public line_daohang As New Point
    Public bline_daohang As Boolean = False
    Public line_analysis As New Point
    Public bline_analysis As Boolean = False

    ''' <summary>
    ''' 10 × 60 = 600, fixed at initialization.
    ''' </summary>
    Public display_page_time As Single = fz * 60
    Public display_Max_V() As Integer = New Integer() {500, 500, 500, 500}
    '-----每页时间，  显示页最大值
    Public ChannelNumber As Integer
    ''' <summary>
    ''' Four Booleans each, defaulting to False. chan_status spells out the same False values, while
    ''' AnalyseChannel starts with every channel True.
    ''' </summary>
    Public bChannelStatue() As Boolean = New Boolean(3) {} '-----通道标记
    Public bChannelSelectedSample() As Boolean = New Boolean(3) {} '-----选择的通道
    Public iAverageMin As Integer = 30  '-----每段平均分析的时间，分钟计数
    Public r_IDNO As String
    '''''''''''''''''''DSP接收数据变量''''''''''''''''''''''''''''''''
    Public dataCache(9999) As Byte '接收到的数据缓冲区
    Public dataCacheLength As Long
    Public readDataCacheLength As Long
    Public bMedHIS As Boolean = False
    ''' <summary>
    ''' can is a Structure, so New gives brun False and bacquisition 0. Assigning BeforeEat to
    ''' another variable copies the value instead of sharing it.
    ''' </summary>
    Public BeforeEat As New can
    Public AfterEat As New can
    Public bdspChannel() As Boolean = New Boolean(3) {}
    Public chan_status() As Boolean = New Boolean(3) {False, False, False, False} '通道采集状态： 采集 非采集
    Public bView_data As Boolean = False
    Public View_dataPath As System.IO.Stream = Nothing
    ''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public numpoints As Integer = 10 * 60 * 60 * 24
    ''' <summary>
    ''' The first bound, 0 to 4, gives five rows and the second, 0 to 864000, gives 864001 columns.
    ''' That is 4,320,005 Singles, about 17.3 MB, and DisplayData allocates the same amount again.
    ''' </summary>
    Public SaveData(4, numpoints) As Single    'save the data for each channel
    Public SaveDataIndex As Integer = 0
    Public Event_eat(numpoints) As Integer
    Public Eventeat_index As Integer = 0
    Public DisplayData(4, numpoints) As Single
    Public DisplayDataIndex As Integer = 0

    '----------->>病例信息<----------
    Public p_ID, PatientID, p_name, p_gender, p_age, p_bar, p_mariage, p_high, p_mainStatus As String '-----病例信息参数
    Public p_remark, p_SHENGQING, p_ZHIXING, p_RegisterDate, p_BirthYear As String
    Public p_BedNumber, p_ApplyDoctor, p_OutpatientNum, p_Address, p_Baby, p_IDNO As String
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public p_phone, p_hospitalID As String


    Public OpenEggFilePath As String  '-----用热缺省打开文件路径              
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public OptionID As String

    Public OptionName As String = "胃电仪检测-4"
    Public DeleteSingalStartPosition As Integer '-----删除信号开始位置
    Public DeleteSingalStartPositionCopy As Integer '-----删除信号开始位置的备份，用于删除信号结算后恢复原值
    Public DeleteSingalEndPosition As Integer '-----删除信号结束位置
    Public DeleteSingalNumber As Integer '-----删除信号段数
    Public CollectionTime As Integer '-----采样次数
    Public CollectionTimeCount As Integer  '-----采样次数计数
    Public RecoveryRatio As Single
    Public Stability(3) As Single  '----- 稳定比
    Public CountFrequency(3) As Single  '-----最高频率峰之和与总峰数的比
    Public RundspReportValue As String
    Public option_ID, doctor_name, option_date, option_personnel, before_meal, after_meal As String
    Public diagnose_result, diagnose_beforeMeal_Result, diagnose_afterMeal_Result, diagnose_Power, doctor_advice As String
    Public time_start As DateTime

    ''' <summary>
    ''' Two 4 × 8 String grids with bounds 0–3 and 0–7, every cell Nothing at start.
    ''' </summary>
    Public myArr(3, 7), myArr2(3, 7) As String

    Public bAnalysisData As Boolean = False
    Public iOpenDataType As Integer = 0
    ''' <summary>
    ''' Selects every column of the patient table. Because the string is shared, any routine may
    ''' overwrite it for all others.
    ''' </summary>
    Public iniPatientInfoSQL As String = "select * from patient"
    Public Stability_Start As Boolean
    Public Stability_End As Boolean
    Public Frequency_Start As Boolean
    Public Frequency_End As Boolean
    Public FrequencyReport_Disp As Boolean
    Public StandardFreq As Single
    Public RecoveryRatio_result As String
    Public Stability_result As String
    Public Frequency_result As String

    Public NormalPLow, NormalPHigh, NormalPLow2, NormalPHigh2 As Single '-----食前食后 NormalP低频与高频区间
    Public BeforeEatTime As Integer '-----信号采集，存储食前信号
    Public AfterEatTime As Integer  '-----食后时间


    '-------------图片报表变量------------
    Public DispFrePic As Boolean '-----图片标记
    Public BeforeEatDataIndex, AfterEatDataIndex As Integer

    Public OpenEggFileName As String '-----边缓冲边存数据，打开的胃电文件名，用于缓冲过程中另存文件或结束缓冲
    Public BeforeCollectionEnd As Boolean '-----食前采集结束
    Public AfterEatCollectionBool As Boolean '-----食后采集
    Public ReportTitelValue As String '-----报表抬头
    Public ReportSubTitleValue, ReportPageSize As String '-----报表副抬头
    Public ReportiRecommanded, ReportiWarningInfo As Integer '-----提示与建议
    Public ReportSign As Boolean  '-----报表是否标定
    Public ReportNoRate As Boolean '-----斜率，速率标定
    Public ReportTextSign As Boolean  '-----文字标记
    Public ReportTextSignContent As String '-----文字标记内容
    Public ReportPictureSign As Boolean '-----图片标记
    Public FIR_PSD_bool As Boolean
    ''' <summary>
    ''' BeforeEat_cpm through RP hold four Singles each, while d1 to d42 have no size and are
    ''' Nothing until assigned.
    ''' </summary>
    Public BeforeEat_cpm(3), AfterEat_cpm(3), BeforeEat_ds(3), AfterEat_ds(3), RP(3), d1(), d2(), d3(), d4(), d12(), d22(), d32(), d42() As Single
    Public lLength1, lLength2 As Integer

    Public AppendPatient As Boolean  '-----再病例中新建病人
    Public AppendStudy As Boolean

    ''' <summary>
    ''' The four streams and the byte arrays below all start unallocated, as Nothing.
    ''' </summary>
    Public pict1, pict2, pict3, pict4 As System.IO.MemoryStream
    Public pict1_selected As Boolean = False
    Public pict2_selected As Boolean = False
    Public pict3_selected As Boolean = False
    Public pict4_selected As Boolean = False
    Public pictb1(), pictb2(), pictb3(), pictb4() As Byte
    Public selected_pictb1(), selected_pictb2() As Byte
    Public sel1, sel2, sel3, sel4 As Boolean

    ''' <summary>
    ''' A DateTime field holds DateTime.MinValue until set, so a time difference taken against it
    ''' before the first assignment spans centuries.
    ''' </summary>
    Public lastDataTime As DateTime

    Public reLinkCount As Integer  '---------- 掉线再链接次数
    Public reStartCount As Integer
    Public bReLinkStop As Boolean
    Public ApplyID As String

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''


    Structure can
        Public brun As Boolean
        ''' <summary>
        ''' An Integer, not a Boolean, so it is not limited to two values.
        ''' </summary>
        Public bacquisition As Integer
    End Structure

    ''' <summary>
    ''' Ansi marshals strings as single-byte ANSI characters, and ByRef lets the native function
    ''' hand back a different string in regCode. The DLL is located on the first call, so a missing
    ''' file raises DllNotFoundException then, not at startup.
    ''' </summary>
    Public Declare Ansi Function SoftRegistry Lib "SolmenoSoftRegeditDll.dll" (ByRef regCode As String) As Boolean
    Public Declare Ansi Function DispfrmRegedit Lib "SolmenoSoftRegeditDll.dll" () As Boolean


    ''' <summary>
    ''' Fields start at zero or Nothing, and the three array fields must be allocated before use.
    ''' Copying a value of this structure copies only the array references, so both copies share
    ''' those arrays.
    ''' </summary>
    Structure fAnalysisSingal
        Public f_TCount As Integer
        Public f_Hz() As Single
        Public f_VerHz As Single
        Public f_A() As Single
        Public f_EA() As Single
        Public f_VerA As Single
        Public f_EVerA As Single
        Public f_Correlation As Single
        Public f_PD As Single
        Public f_CVV As Single
        Public f_CVT As Single
        Public f_PR As Single
        Public f_DF As Single
        Public f_DP As Single
        Public f_NormalP As Single '正常波
        Public f_SlowP As Single
        Public f_QuickP As Single
        Public f_DFIC As Single
        Public f_DPIC As Single
    End Structure

    '-----波形处理变量全局变
    Public system_Version As Integer
    Public Weidou_channel As Integer
    ''' <summary>
    ''' Four flags, indexes 0 to 3, all False until set.
    ''' </summary>
    Public EntireStomach_channel(3) As Boolean

    Public OpenExternalFile As Boolean = False
    Public AnalyseChannel() As Boolean = New Boolean(3) {True, True, True, True}

    '------功能增加  20130827
    Public signal_coefficient As Single = 0.887
    Public signal_type As Integer = 0
    Public animal_type As Integer = 0
    Public NormalWavePercent, NormalWavePercent2 As Single

    '---------------充电检测 
    Public CheckChannelDown As Boolean
    ''' <summary>
    ''' Nothing until assigned.
    ''' </summary>
    Public PNUMBER() As String '---充电检测基本信息

End Module

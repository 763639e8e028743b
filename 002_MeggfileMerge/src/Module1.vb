' Shared state for the merge window: patient and recording fields, filter settings, and the
' channel arrays that the read and save steps pass between each other. Every member is Public, so
' Form1 and the data class share one copy. The before-meal and after-meal recordings each keep
' four channel arrays and a length. These fields are read and written by the button handlers, and
' r_ID_before and r_ID_After are compared to decide whether a save may go ahead.
Imports System.IO

Module Module1

    Public OptionName As String = "胃电仪检测-4"
    ''' <summary>
    ''' Form1 compares r_ID_before with r_ID_After to decide whether the two files belong to one
    ''' patient.
    ''' </summary>
    Public r_ID, r_ID_before, r_ID_After As String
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
    ''' Upper bound 3 gives four elements, indices 0 to 3, one per channel.
    ''' </summary>
    Public r_channel_apm(3) As Integer
    Public r_filter_type As Integer
    Public r_filter_jie As Integer
    Public r_filter_max As Integer
    Public r_CDtime As String
    Public r_status As Boolean
    Public r_Event_eat() As Integer
    Public r_Eventeat_index As Integer
    Public r_dataStart As Integer = 0
    Public r_EatTime() As Integer
    Public r_DisplayData() As Single
    Public r_DisplayData2() As Single
    Public r_DisplayData3() As Single
    Public r_DisplayData4() As Single
    Public r_DisplayDataIndex As Integer
    Public br As BinaryReader
    Public bw As BinaryWriter
    Public autobw As BinaryWriter
    Public r_title As String
    Public r_version As String

    Public BeforeEatDataIndex As Integer
    Public AfterEatDataIndex As Integer
    Public OpenEggFileName As String
    Public BeforeCollectionEnd As Boolean
    Public AfterEatCollectionBool As Boolean
    Public ReportTitelValue As String
    Public FIR_PSD_bool As Boolean
    Public p_phone As String
    Public p_hospitalID As String
    Public OpenEggFilePath As String
    Public OptionID As String
    Public DeleteSingalStartPosition As Integer
    Public DeleteSingalEndPosition As Integer
    Public DeleteSingalNumber As Integer
    Public DeleteSingalStartPositionCopy As Integer
    Public pSignal1() As Single '通道数据
    Public pSignal2() As Single '通道数据
    Public pSignal3() As Single '通道数据
    Public pSignal4() As Single '通道数据
    ''' <summary>
    ''' Arrays are reference types, so channel_apm and r_channel_apm name the same four-element
    ''' array, and a change through one name shows through the other.
    ''' </summary>
    Public channel_apm() As Integer = r_channel_apm
    Public sum(3) As Integer

    ''' <summary>
    ''' Values 1 to 4 select the filter type that m_nFilterType holds.
    ''' </summary>
    Public Const LP = 1 '低通
    Public Const HP = 2 '高通
    Public Const BP = 3 '带通
    Public Const BS = 4 '带阻
    Public m_nFilterOrder As Integer = 50 '滤波器阶数
    Public m_nFilterType As Integer = LP '滤波器类型：低通
    Public m_nWindowType As Integer = 3
    Public m_dblWl As Single = 0.2
    Public m_dblWh As Single = 0.5

    '// m_dblWl/m_dblFcl 对带通和带阻滤波器是低端频率，
    '// 对低通和带通滤波器是截止频率
    '// m_dblWh/m_dblFcl 对带通和带阻滤波器是高端频率，
    '// 对低通和带通滤波器是截止频率
    '// 注：频率在0-中之间（不是从0-采样率的一半）
    '// 中指采样频率的一半
    Public m_pWindow() As Single
    Public m_pFir() As Single
    ''' <summary>
    ''' The before-meal channels are filled by the first read, together with lLength1.
    ''' </summary>
    Public d1() As Single
    Public d2() As Single
    Public d3() As Single
    Public d4() As Single
    ''' <summary>
    ''' The after-meal channels are filled by the second read, together with lLength2.
    ''' </summary>
    Public d12() As Single
    Public d22() As Single
    Public d32() As Single
    Public d42() As Single
    Public lLength1 As Int32
    Public lLength2 As Int32

End Module

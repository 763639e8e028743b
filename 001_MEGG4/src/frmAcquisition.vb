' Holds the designer half of a Windows Forms window. Its constructor builds the controls, and its
' Dispose override releases the designer component container before the base form cleans up. Its
' fields hold the menu items, toolbar buttons and playback controls, plus the drawing and analysis
' state that the rest of the class shares. Most per-channel state (pens, brushes, rectangles,
' scale-zero positions, min/max amplitudes) has four slots, indices 0 to 3. Sample and filter
' buffers are sized from numpoints.
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports MedARMA
Imports System.Threading
Imports MedFFT
Imports CrystalDecisions.CrystalReports.Engine
Imports AngstDumpsGradeLib
Imports CrystalDecisions.Shared

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAcquisition
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only builds the designer controls; every other field keeps the initial value given in its
    ''' declaration.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes MyBase.Dispose run even if releasing the container throws. The
        ' container is released only on the disposing path and only when it is not Nothing.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in the class bind to these controls' events, and rebinds
    ''' them if a field is reassigned.
    ''' </summary>
    Friend WithEvents 打印设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 报告设置ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspbtnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TBSpeed As System.Windows.Forms.TrackBar
    Friend WithEvents BtPlay As System.Windows.Forms.Button
    Friend WithEvents TimerPlay As System.Windows.Forms.Timer
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents 帮助文档HToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 进餐说明ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspMenuInsertFoodmark As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspMenuDeleteData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspMenuDeleteBefore As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspMenuDeleteAfter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents tspAddPatient As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblReLinkCount As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblReStartCount As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsb2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbReportPicture As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbShowResult As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbShowConclusion As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbReportPrint As System.Windows.Forms.ToolStripButton

    Private instfrmFIRParameter As frmFIRParameter
    Private instfrmRealtimeDsp As frmRealtimeDsp
    Private instclsPublic As clsPublic
    Private instclsFir As clsFIR
    Private instfrmElectrodePoint As frmElectrodePoint
    Private instfrmDsp As frmDsp
    Private instfrmReport As frmReport
    Private instfrmSetReportParameter As frmSetReportParameter
    Private OPEN_FILE_NAME As String

    Private pen_chan As Pen
    Private font_kedu As Font
    Private font_Chan As Font
    Private font_realData As Font
    ''' <summary>
    ''' Bound 3 gives four elements in VB, so brush_wave(0) to brush_wave(3) and pen_wave(0) to
    ''' pen_wave(3) serve one channel each.
    ''' </summary>
    Private brush_wave(3) As SolidBrush
    Private pen_wave(3) As Pen
    Private pen_line As Pen
    Private pen_zero As Pen
    Private pen_dh As Pen
    Private pen_ana As Pen
    Private pen_b As Pen
    Private line_x As Integer = 50 '实时采集时，水平标度线的水平方向所占的最大宽度
    Private chan_h As Single '每一通道所占的高度
    ''' <summary>
    ''' Like brush_wave, holds four rectangles; irect selects among them and starts at 0.
    ''' </summary>
    Private chan_rect(3) As Rectangle '每一子区域所占的范围
    Private irect As Integer = 0 '当前子区域的序号
    Private bCompress_line As Boolean = False '是否处于压缩数据状态
    Private bAnalysis_line As Boolean = False '标志分析模式或采集模式
    Private add_x As Single = 2 '压缩数据的间隔
    ''' <summary>
    ''' Pairs index by index with Max_data, so channel 2 starts with a range of 0 to 5.
    ''' </summary>
    Private ampY() As Single = {0, 0, 0, 0} '存放压缩后的最小幅值
    Private Max_data() As Single = {5, 5, 5, 5} '存放压缩后的最大幅值
    Private real_time As String = "00:00" '实时采集的开始时间
    Private realtime_end As String = "00:00" '实时采集的终止时间
    Private Bardiv As Single = 1 '垂直标尺的倍率，=2表示2分度
    Private bShowingWaveError As Boolean = False '异步过程中的信号冲突
    Public bSampling As Boolean = False 'M5816采样信号
    Private bSingalSelect As Boolean = False '是否显示波形复选框
    Private InstSingalselect As SingalSelect
    Private bSelectBrush As SolidBrush
    Private tmpCount As Integer = 0 '在bgwReadEggFile中使用的表示采集点个数
    ''' <summary>
    ''' Bounds are inclusive, so this is 5 rows by numpoints+1 columns. With numpoints = 1000 that
    ''' gives 5 × 1001 values.
    ''' </summary>
    Private tmpData(4, numpoints) As Single
    ''' <summary>
    ''' Each filter buffer has numpoints+1 elements, matching one row of tmpData.
    ''' </summary>
    Private Filter_data(numpoints) As Single '存放滤波处理数据
    Private Filter_data2(numpoints) As Single
    Private Filter_data3(numpoints) As Single
    Private Filter_data4(numpoints) As Single
    Private bFirstGetData As Boolean = True '是否第一次从"*.eeg"文件中读取数据
    Private display_mode As Integer = 1 '0-显示滤波信号  1-显示原始信号
    Private bSave As Boolean = False '检查是否保存
    Private pen_circle As Pen
    Private PauseState As Boolean = False
    ''' <summary>
    ''' 2 is the Windows hit-test code for the title-bar (caption) area.
    ''' </summary>
    Public Const HTCAPTION As Integer = &H2
    Private Read_Line As Point
    Private bReadLine As Boolean = False '设置是否显示读数直线
    Private line_readX As Integer
    Private bInsertPostMark As Boolean = False '是否插入进餐标记
    ''' <summary>
    ''' Instance initializers run in textual order, so M is already 1025 when fs is sized. fs
    ''' therefore gets 1026 elements, indices 0 to 1025. Moving fs above M would size it with M
    ''' still 0.
    ''' </summary>
    Private M As Integer = 1024 + 1 '频域点数,方便下标使用
    Private fs(M) As Single '信号抽样频率
    Private gdsp As Graphics
    Private gdsp_bmp As Bitmap
    Private rect_dsp As Rectangle
    Private psd_h As Integer
    Private psd_w As Integer
    Private psd_start As Integer
    Private instfrmDiagnoseReport As frmDiagnoseReport
    Private instfrmFFTRun As frmFFTRun
    ''' <summary>
    ''' Four slots, one per channel, matching chan_rect.
    ''' </summary>
    Private ScaleZeroPos(3) As Integer
    Private instScaleZeroPos As Boolean
    Private ScaleZeroPosMove As Boolean
    Private SingalSelected As Boolean
    Private SingalRegionSelected As Boolean
    Private pen_SRS As Pen
    Private lInsertIndex As Integer
    ''' <summary>
    ''' Created together with the form. Being WithEvents, its print events can be handled with
    ''' Handles clauses.
    ''' </summary>
    Private WithEvents printdoc As New System.Drawing.Printing.PrintDocument()
    Private s As Integer = 0
    Private PicStr As String
    Private btimepsd As Boolean = False
End Class

' Designer-side part of the main window: it declares the window's menu items, splitters, panels,
' input controls, print document and link timer, plus fields that hold instances of other forms.
' The constructor builds the controls through InitializeComponent, and Dispose releases the shared
' components container before the base form cleans up.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets other parts of the class attach handlers to these controls with Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents Splitter3 As System.Windows.Forms.Splitter
    ''' <summary>
    ''' Print document for patient output; PageSetupDialog1 can edit its page settings.
    ''' </summary>
    Friend WithEvents PrintDocumentPatient As System.Drawing.Printing.PrintDocument
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents 初始化ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 系统硬件诊断ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSLookReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSPrintReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSBrowseData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSInputData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 焦虑抑郁测试ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 另存为ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtFiled As System.Windows.Forms.TextBox
    Friend WithEvents btnCheck As System.Windows.Forms.Button
    Friend WithEvents cmbWord As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents 软件注册ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspMenuTool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspMenuDataMerge As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 系统设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 数据转移ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Timer; it raises Tick only while enabled.
    ''' </summary>
    Friend WithEvents tmLink As System.Windows.Forms.Timer

#Region "变量定义"
    ''' <summary>
    ''' Each form field starts as Nothing until the code that uses it creates an instance.
    ''' </summary>
    Dim instfrmAcquisition As frmAcquisition '胃电图采集窗体实体
    Dim instfrmDsp As frmDsp '胃电图分析窗体实体
    Dim instfrmRundsp As frmRundsp '数据文件分析实体
    Dim instclsPublic As clsPublic '公共函数类实体
    Dim importClsProtocol As ClsProtocol '检查指针协议实体
    Dim instfrmSysSetup As frmSysSetup '系统设置实体--2006-8-7

    Dim frmMeggfileMerge As frmMeggfileMerge
    ''' <summary>
    ''' Starting at an empty string rather than Nothing lets string operations run before a patient
    ''' number is set.
    ''' </summary>
    Dim str_patientNum As String = "" '2008-6-4添加 save file nacessary

    Dim initfrmHardwareDiagnose As frmHardwareDiagnose
    Dim instfrmDiagnoseReport As frmDiagnoseReport
    Dim instfrmDiagnoseReportPrint As frmDiagnoseReportPrint
#End Region
    ''' <summary>
    ''' Boolean flag that defaults to False.
    ''' </summary>
    Private btab As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the components container
        ' throws.
        Try
            ' Skipped when called from the finalizer (disposing False) or when no component
            ' container was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

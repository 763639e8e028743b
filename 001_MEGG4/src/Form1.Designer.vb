Partial Class Form1
    Inherits System.Windows.Forms.Form

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.文件ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tspNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.tspOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tspLSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.初始化ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.打印ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.打印设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.退出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.参数设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.系统硬件诊断ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.焦虑抑郁测试ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tspMenuTool = New System.Windows.Forms.ToolStripMenuItem()
        Me.tspMenuDataMerge = New System.Windows.Forms.ToolStripMenuItem()
        Me.系统设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.功率谱分析ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tspDSP = New System.Windows.Forms.ToolStripMenuItem()
        Me.tspRun = New System.Windows.Forms.ToolStripMenuItem()
        Me.打印ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tspPrint_Report = New System.Windows.Forms.ToolStripMenuItem()
        Me.tspPrint_All = New System.Windows.Forms.ToolStripMenuItem()
        Me.帮助ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.关于ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.帮助文档ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.软件注册ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tspbtnNew = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.tspbtnOpen = New System.Windows.Forms.ToolStripButton()
        Me.tspbtnSave = New System.Windows.Forms.ToolStripButton()
        Me.tspbtnAcquisition = New System.Windows.Forms.ToolStripButton()
        Me.tspbtnDsp = New System.Windows.Forms.ToolStripButton()
        Me.tspbtnRundsp = New System.Windows.Forms.ToolStripButton()
        Me.tspbtnExit = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tspDevice_statue = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stpPatient = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenudbPatient = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenudbChild = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSLookReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSPrintReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSBrowseData = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSInputData = New System.Windows.Forms.ToolStripMenuItem()
        Me.另存为ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.数据转移ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.dgPatient = New System.Windows.Forms.DataGridView()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.txtFiled = New System.Windows.Forms.TextBox()
        Me.btnCheck = New System.Windows.Forms.Button()
        Me.cmbWord = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.dgChild = New System.Windows.Forms.DataGridView()
        Me.Splitter3 = New System.Windows.Forms.Splitter()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.PrintDocumentPatient = New System.Drawing.Printing.PrintDocument()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.cboptionName = New System.Windows.Forms.ComboBox()
        Me.cbdoctorName = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.lbPatientName = New System.Windows.Forms.Label()
        Me.lbPatientID = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tmLink = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.MenudbChild.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel10.SuspendLayout()
        CType(Me.dgPatient, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel9.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.dgChild, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.文件ToolStripMenuItem, Me.参数设置ToolStripMenuItem, Me.tspMenuTool, Me.功率谱分析ToolStripMenuItem, Me.打印ToolStripMenuItem1, Me.帮助ToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(972, 25)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        '文件ToolStripMenuItem
        '
        Me.文件ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspNew, Me.tspOpen, Me.ToolStripMenuItem1, Me.tspLSave, Me.初始化ToolStripMenuItem, Me.ToolStripMenuItem2, Me.打印ToolStripMenuItem, Me.打印设置ToolStripMenuItem, Me.ToolStripMenuItem3, Me.退出ToolStripMenuItem})
        Me.文件ToolStripMenuItem.Name = "文件ToolStripMenuItem"
        Me.文件ToolStripMenuItem.Size = New System.Drawing.Size(58, 21)
        Me.文件ToolStripMenuItem.Text = "文件(&F)"
        '
        'tspNew
        '
        Me.tspNew.Image = My.Resources.Resources.user
        Me.tspNew.Name = "tspNew"
        Me.tspNew.Size = New System.Drawing.Size(163, 22)
        Me.tspNew.Text = "病人管理(&P)"
        '
        'tspOpen
        '
        Me.tspOpen.Image = My.Resources.Resources.open1
        Me.tspOpen.Name = "tspOpen"
        Me.tspOpen.Size = New System.Drawing.Size(163, 22)
        Me.tspOpen.Text = "打开(&O)"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(160, 6)
        '
        'tspLSave
        '
        Me.tspLSave.Image = My.Resources.Resources.lsave
        Me.tspLSave.Name = "tspLSave"
        Me.tspLSave.Size = New System.Drawing.Size(163, 22)
        Me.tspLSave.Text = "导出检测信息(&E)"
        '
        '初始化ToolStripMenuItem
        '
        Me.初始化ToolStripMenuItem.Name = "初始化ToolStripMenuItem"
        Me.初始化ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.初始化ToolStripMenuItem.Text = "初始化数据库(&I)"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(160, 6)
        '
        '打印ToolStripMenuItem
        '
        Me.打印ToolStripMenuItem.Image = My.Resources.Resources.print
        Me.打印ToolStripMenuItem.Name = "打印ToolStripMenuItem"
        Me.打印ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.打印ToolStripMenuItem.Text = "打印(&P)"
        '
        '打印设置ToolStripMenuItem
        '
        Me.打印设置ToolStripMenuItem.Name = "打印设置ToolStripMenuItem"
        Me.打印设置ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.打印设置ToolStripMenuItem.Text = "打印设置(&U)"
        Me.打印设置ToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(160, 6)
        '
        '退出ToolStripMenuItem
        '
        Me.退出ToolStripMenuItem.Image = My.Resources.Resources._17
        Me.退出ToolStripMenuItem.Name = "退出ToolStripMenuItem"
        Me.退出ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.退出ToolStripMenuItem.Text = "退出(&X)"
        '
        '参数设置ToolStripMenuItem
        '
        Me.参数设置ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.系统硬件诊断ToolStripMenuItem, Me.焦虑抑郁测试ToolStripMenuItem})
        Me.参数设置ToolStripMenuItem.Name = "参数设置ToolStripMenuItem"
        Me.参数设置ToolStripMenuItem.Size = New System.Drawing.Size(83, 21)
        Me.参数设置ToolStripMenuItem.Text = "系统诊断(&S)"
        '
        '系统硬件诊断ToolStripMenuItem
        '
        Me.系统硬件诊断ToolStripMenuItem.Name = "系统硬件诊断ToolStripMenuItem"
        Me.系统硬件诊断ToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.系统硬件诊断ToolStripMenuItem.Text = "系统硬件诊断(&D)"
        '
        '焦虑抑郁测试ToolStripMenuItem
        '
        Me.焦虑抑郁测试ToolStripMenuItem.Name = "焦虑抑郁测试ToolStripMenuItem"
        Me.焦虑抑郁测试ToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.焦虑抑郁测试ToolStripMenuItem.Text = "焦虑抑郁测试"
        Me.焦虑抑郁测试ToolStripMenuItem.Visible = False
        '
        'tspMenuTool
        '
        Me.tspMenuTool.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspMenuDataMerge, Me.系统设置ToolStripMenuItem})
        Me.tspMenuTool.Name = "tspMenuTool"
        Me.tspMenuTool.Size = New System.Drawing.Size(59, 21)
        Me.tspMenuTool.Text = "工具(&T)"
        '
        'tspMenuDataMerge
        '
        Me.tspMenuDataMerge.Name = "tspMenuDataMerge"
        Me.tspMenuDataMerge.Size = New System.Drawing.Size(144, 22)
        Me.tspMenuDataMerge.Text = "数据合并(&M)"
        '
        '系统设置ToolStripMenuItem
        '
        Me.系统设置ToolStripMenuItem.Name = "系统设置ToolStripMenuItem"
        Me.系统设置ToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.系统设置ToolStripMenuItem.Text = "系统设置"
        '
        '功率谱分析ToolStripMenuItem
        '
        Me.功率谱分析ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspDSP, Me.tspRun})
        Me.功率谱分析ToolStripMenuItem.Name = "功率谱分析ToolStripMenuItem"
        Me.功率谱分析ToolStripMenuItem.Size = New System.Drawing.Size(84, 21)
        Me.功率谱分析ToolStripMenuItem.Text = "数据分析(&A)"
        Me.功率谱分析ToolStripMenuItem.Visible = False
        '
        'tspDSP
        '
        Me.tspDSP.Image = My.Resources.Resources.two
        Me.tspDSP.Name = "tspDSP"
        Me.tspDSP.Size = New System.Drawing.Size(195, 22)
        Me.tspDSP.Text = "功率谱分析(周期图)(&T)"
        '
        'tspRun
        '
        Me.tspRun.Image = My.Resources.Resources.san
        Me.tspRun.Name = "tspRun"
        Me.tspRun.Size = New System.Drawing.Size(195, 22)
        Me.tspRun.Text = "运行谱分析(&Y)"
        '
        '打印ToolStripMenuItem1
        '
        Me.打印ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspPrint_Report, Me.tspPrint_All})
        Me.打印ToolStripMenuItem1.Name = "打印ToolStripMenuItem1"
        Me.打印ToolStripMenuItem1.Size = New System.Drawing.Size(59, 21)
        Me.打印ToolStripMenuItem1.Text = "打印(&P)"
        Me.打印ToolStripMenuItem1.Visible = False
        '
        'tspPrint_Report
        '
        Me.tspPrint_Report.Image = My.Resources.Resources.view
        Me.tspPrint_Report.Name = "tspPrint_Report"
        Me.tspPrint_Report.Size = New System.Drawing.Size(164, 22)
        Me.tspPrint_Report.Text = "打印报告(&P)"
        '
        'tspPrint_All
        '
        Me.tspPrint_All.Name = "tspPrint_All"
        Me.tspPrint_All.Size = New System.Drawing.Size(164, 22)
        Me.tspPrint_All.Text = "打印所有参数(&R)"
        '
        '帮助ToolStripMenuItem
        '
        Me.帮助ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.关于ToolStripMenuItem, Me.帮助文档ToolStripMenuItem, Me.ToolStripMenuItem4, Me.ToolStripMenuItem5, Me.软件注册ToolStripMenuItem})
        Me.帮助ToolStripMenuItem.Name = "帮助ToolStripMenuItem"
        Me.帮助ToolStripMenuItem.Size = New System.Drawing.Size(61, 21)
        Me.帮助ToolStripMenuItem.Text = "帮助(&H)"
        '
        '关于ToolStripMenuItem
        '
        Me.关于ToolStripMenuItem.Name = "关于ToolStripMenuItem"
        Me.关于ToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.关于ToolStripMenuItem.Text = "关于MEGG-4(&A)"
        '
        '帮助文档ToolStripMenuItem
        '
        Me.帮助文档ToolStripMenuItem.Name = "帮助文档ToolStripMenuItem"
        Me.帮助文档ToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.帮助文档ToolStripMenuItem.Text = "帮助文档(&H)"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(162, 6)
        Me.ToolStripMenuItem4.Visible = False
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(165, 22)
        Me.ToolStripMenuItem5.Text = "版本升级情况(&V)"
        Me.ToolStripMenuItem5.Visible = False
        '
        '软件注册ToolStripMenuItem
        '
        Me.软件注册ToolStripMenuItem.Name = "软件注册ToolStripMenuItem"
        Me.软件注册ToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.软件注册ToolStripMenuItem.Text = "软件注册"
        Me.软件注册ToolStripMenuItem.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspbtnNew, Me.ToolStripButton1, Me.tspbtnOpen, Me.tspbtnSave, Me.tspbtnAcquisition, Me.tspbtnDsp, Me.tspbtnRundsp, Me.tspbtnExit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 25)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(972, 38)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tspbtnNew
        '
        Me.tspbtnNew.Image = My.Resources.Resources.user
        Me.tspbtnNew.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspbtnNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbtnNew.Name = "tspbtnNew"
        Me.tspbtnNew.Size = New System.Drawing.Size(60, 35)
        Me.tspbtnNew.Text = "病人管理"
        Me.tspbtnNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(60, 35)
        Me.ToolStripButton1.Text = "医生管理"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tspbtnOpen
        '
        Me.tspbtnOpen.Image = My.Resources.Resources.view
        Me.tspbtnOpen.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspbtnOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbtnOpen.Name = "tspbtnOpen"
        Me.tspbtnOpen.Size = New System.Drawing.Size(60, 35)
        Me.tspbtnOpen.Text = "浏览数据"
        Me.tspbtnOpen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tspbtnSave
        '
        Me.tspbtnSave.Image = My.Resources.Resources.save
        Me.tspbtnSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspbtnSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbtnSave.Name = "tspbtnSave"
        Me.tspbtnSave.Size = New System.Drawing.Size(36, 35)
        Me.tspbtnSave.Text = "保存"
        Me.tspbtnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tspbtnSave.Visible = False
        '
        'tspbtnAcquisition
        '
        Me.tspbtnAcquisition.Image = My.Resources.Resources.cai
        Me.tspbtnAcquisition.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspbtnAcquisition.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbtnAcquisition.Name = "tspbtnAcquisition"
        Me.tspbtnAcquisition.Size = New System.Drawing.Size(60, 35)
        Me.tspbtnAcquisition.Text = "数据采集"
        Me.tspbtnAcquisition.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tspbtnDsp
        '
        Me.tspbtnDsp.Image = My.Resources.Resources.two
        Me.tspbtnDsp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspbtnDsp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbtnDsp.Name = "tspbtnDsp"
        Me.tspbtnDsp.Size = New System.Drawing.Size(63, 35)
        Me.tspbtnDsp.Text = "功率谱2d"
        Me.tspbtnDsp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tspbtnDsp.Visible = False
        '
        'tspbtnRundsp
        '
        Me.tspbtnRundsp.Image = My.Resources.Resources.san
        Me.tspbtnRundsp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspbtnRundsp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbtnRundsp.Name = "tspbtnRundsp"
        Me.tspbtnRundsp.Size = New System.Drawing.Size(63, 35)
        Me.tspbtnRundsp.Text = "运行图3d"
        Me.tspbtnRundsp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tspbtnRundsp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tspbtnRundsp.Visible = False
        '
        'tspbtnExit
        '
        Me.tspbtnExit.Image = My.Resources.Resources._17
        Me.tspbtnExit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspbtnExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbtnExit.Name = "tspbtnExit"
        Me.tspbtnExit.Size = New System.Drawing.Size(36, 35)
        Me.tspbtnExit.Text = "退出"
        Me.tspbtnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspDevice_statue, Me.stpPatient, Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 724)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(972, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tspDevice_statue
        '
        Me.tspDevice_statue.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tspDevice_statue.ForeColor = System.Drawing.Color.Blue
        Me.tspDevice_statue.Name = "tspDevice_statue"
        Me.tspDevice_statue.Size = New System.Drawing.Size(133, 17)
        Me.tspDevice_statue.Text = "ToolStripStatusLabel2"
        '
        'stpPatient
        '
        Me.stpPatient.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stpPatient.ForeColor = System.Drawing.Color.Blue
        Me.stpPatient.Name = "stpPatient"
        Me.stpPatient.Size = New System.Drawing.Size(133, 17)
        Me.stpPatient.Text = "ToolStripStatusLabel1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(134, 17)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Visible = False
        '
        'MenudbPatient
        '
        Me.MenudbPatient.Name = "MenudbPatient"
        Me.MenudbPatient.Size = New System.Drawing.Size(61, 4)
        '
        'MenudbChild
        '
        Me.MenudbChild.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSLookReport, Me.TSPrintReport, Me.TSBrowseData, Me.TSInputData, Me.另存为ToolStripMenuItem, Me.数据转移ToolStripMenuItem})
        Me.MenudbChild.Name = "MenudbChild"
        Me.MenudbChild.Size = New System.Drawing.Size(125, 136)
        '
        'TSLookReport
        '
        Me.TSLookReport.Name = "TSLookReport"
        Me.TSLookReport.Size = New System.Drawing.Size(124, 22)
        Me.TSLookReport.Text = "查看报告"
        Me.TSLookReport.Visible = False
        '
        'TSPrintReport
        '
        Me.TSPrintReport.Name = "TSPrintReport"
        Me.TSPrintReport.Size = New System.Drawing.Size(124, 22)
        Me.TSPrintReport.Text = "打印报告"
        Me.TSPrintReport.Visible = False
        '
        'TSBrowseData
        '
        Me.TSBrowseData.Name = "TSBrowseData"
        Me.TSBrowseData.Size = New System.Drawing.Size(124, 22)
        Me.TSBrowseData.Text = "浏览数据"
        '
        'TSInputData
        '
        Me.TSInputData.Name = "TSInputData"
        Me.TSInputData.Size = New System.Drawing.Size(124, 22)
        Me.TSInputData.Text = "报告导出"
        '
        '另存为ToolStripMenuItem
        '
        Me.另存为ToolStripMenuItem.Name = "另存为ToolStripMenuItem"
        Me.另存为ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.另存为ToolStripMenuItem.Text = "数据导出"
        '
        '数据转移ToolStripMenuItem
        '
        Me.数据转移ToolStripMenuItem.Name = "数据转移ToolStripMenuItem"
        Me.数据转移ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.数据转移ToolStripMenuItem.Text = "数据转移"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Panel2.Controls.Add(Me.Panel10)
        Me.Panel2.Controls.Add(Me.Panel9)
        Me.Panel2.Controls.Add(Me.Splitter2)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(205, 63)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(767, 661)
        Me.Panel2.TabIndex = 4
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.dgPatient)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel10.Location = New System.Drawing.Point(0, 31)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(767, 394)
        Me.Panel10.TabIndex = 6
        '
        'dgPatient
        '
        Me.dgPatient.AllowUserToAddRows = False
        Me.dgPatient.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightBlue
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Blue
        Me.dgPatient.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgPatient.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgPatient.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgPatient.ContextMenuStrip = Me.MenudbPatient
        Me.dgPatient.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgPatient.Location = New System.Drawing.Point(0, 0)
        Me.dgPatient.MultiSelect = False
        Me.dgPatient.Name = "dgPatient"
        Me.dgPatient.ReadOnly = True
        Me.dgPatient.RowTemplate.Height = 23
        Me.dgPatient.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgPatient.Size = New System.Drawing.Size(767, 394)
        Me.dgPatient.TabIndex = 3
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Panel9.Controls.Add(Me.txtFiled)
        Me.Panel9.Controls.Add(Me.btnCheck)
        Me.Panel9.Controls.Add(Me.cmbWord)
        Me.Panel9.Controls.Add(Me.Label14)
        Me.Panel9.Controls.Add(Me.Label13)
        Me.Panel9.Controls.Add(Me.Label5)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel9.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Panel9.Location = New System.Drawing.Point(0, 0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(767, 31)
        Me.Panel9.TabIndex = 5
        '
        'txtFiled
        '
        Me.txtFiled.Location = New System.Drawing.Point(177, 4)
        Me.txtFiled.Name = "txtFiled"
        Me.txtFiled.Size = New System.Drawing.Size(150, 23)
        Me.txtFiled.TabIndex = 9
        '
        'btnCheck
        '
        Me.btnCheck.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCheck.Location = New System.Drawing.Point(585, 3)
        Me.btnCheck.Name = "btnCheck"
        Me.btnCheck.Size = New System.Drawing.Size(75, 25)
        Me.btnCheck.TabIndex = 8
        Me.btnCheck.Text = "查  询"
        Me.btnCheck.UseVisualStyleBackColor = True
        '
        'cmbWord
        '
        Me.cmbWord.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWord.FormattingEnabled = True
        Me.cmbWord.Location = New System.Drawing.Point(445, 5)
        Me.cmbWord.Name = "cmbWord"
        Me.cmbWord.Size = New System.Drawing.Size(121, 21)
        Me.cmbWord.TabIndex = 7
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(363, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(77, 14)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "查询关键词"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(122, 8)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(49, 14)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = "关键字"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(18, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(98, 14)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "病人信息查询:"
        '
        'Splitter2
        '
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter2.Location = New System.Drawing.Point(0, 425)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(767, 3)
        Me.Splitter2.TabIndex = 2
        Me.Splitter2.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Panel3.Controls.Add(Me.dgChild)
        Me.Panel3.Controls.Add(Me.Splitter3)
        Me.Panel3.Controls.Add(Me.Panel6)
        Me.Panel3.Controls.Add(Me.Panel8)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 428)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(767, 233)
        Me.Panel3.TabIndex = 4
        '
        'dgChild
        '
        Me.dgChild.AllowUserToAddRows = False
        Me.dgChild.AllowUserToDeleteRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.LightBlue
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Blue
        Me.dgChild.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgChild.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgChild.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgChild.ContextMenuStrip = Me.MenudbChild
        Me.dgChild.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgChild.Location = New System.Drawing.Point(0, 25)
        Me.dgChild.MultiSelect = False
        Me.dgChild.Name = "dgChild"
        Me.dgChild.ReadOnly = True
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgChild.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgChild.RowTemplate.Height = 23
        Me.dgChild.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgChild.Size = New System.Drawing.Size(374, 208)
        Me.dgChild.TabIndex = 1
        '
        'Splitter3
        '
        Me.Splitter3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Splitter3.Location = New System.Drawing.Point(374, 25)
        Me.Splitter3.Name = "Splitter3"
        Me.Splitter3.Size = New System.Drawing.Size(3, 208)
        Me.Splitter3.TabIndex = 2
        Me.Splitter3.TabStop = False
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.RichTextBox1)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel6.Location = New System.Drawing.Point(377, 25)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(390, 208)
        Me.Panel6.TabIndex = 2
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.RichTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox1.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox1.Location = New System.Drawing.Point(0, 0)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(390, 208)
        Me.RichTextBox1.TabIndex = 0
        Me.RichTextBox1.Text = ""
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.Label2)
        Me.Panel8.Controls.Add(Me.Label1)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel8.Location = New System.Drawing.Point(0, 0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(767, 25)
        Me.Panel8.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(509, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "报告结果"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(3, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "检测信息"
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(205, 63)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 661)
        Me.Splitter1.TabIndex = 34
        Me.Splitter1.TabStop = False
        '
        'PageSetupDialog1
        '
        Me.PageSetupDialog1.Document = Me.PrintDocumentPatient
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.Panel7)
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Panel1.Location = New System.Drawing.Point(0, 63)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(205, 661)
        Me.Panel1.TabIndex = 3
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Panel7.BackgroundImage = CType(resources.GetObject("Panel7.BackgroundImage"), System.Drawing.Image)
        Me.Panel7.Controls.Add(Me.LinkLabel1)
        Me.Panel7.Controls.Add(Me.Label12)
        Me.Panel7.Location = New System.Drawing.Point(7, 371)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(190, 139)
        Me.Panel7.TabIndex = 33
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Image = CType(resources.GetObject("LinkLabel1.Image"), System.Drawing.Image)
        Me.LinkLabel1.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel1.Location = New System.Drawing.Point(47, 65)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(91, 14)
        Me.LinkLabel1.TabIndex = 33
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "开始采集数据"
        '
        'Label12
        '
        Me.Label12.Image = CType(resources.GetObject("Label12.Image"), System.Drawing.Image)
        Me.Label12.Location = New System.Drawing.Point(25, 15)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(140, 20)
        Me.Label12.TabIndex = 31
        Me.Label12.Text = "开始采集数据"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Panel5.BackgroundImage = CType(resources.GetObject("Panel5.BackgroundImage"), System.Drawing.Image)
        Me.Panel5.Controls.Add(Me.cboptionName)
        Me.Panel5.Controls.Add(Me.cbdoctorName)
        Me.Panel5.Controls.Add(Me.Label7)
        Me.Panel5.Controls.Add(Me.Label8)
        Me.Panel5.Controls.Add(Me.Label9)
        Me.Panel5.Location = New System.Drawing.Point(7, 207)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(190, 139)
        Me.Panel5.TabIndex = 32
        '
        'cboptionName
        '
        Me.cboptionName.FormattingEnabled = True
        Me.cboptionName.Location = New System.Drawing.Point(103, 91)
        Me.cboptionName.Name = "cboptionName"
        Me.cboptionName.Size = New System.Drawing.Size(76, 21)
        Me.cboptionName.TabIndex = 35
        '
        'cbdoctorName
        '
        Me.cbdoctorName.FormattingEnabled = True
        Me.cbdoctorName.Location = New System.Drawing.Point(90, 58)
        Me.cbdoctorName.Name = "cbdoctorName"
        Me.cbdoctorName.Size = New System.Drawing.Size(89, 21)
        Me.cbdoctorName.TabIndex = 34
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Image = CType(resources.GetObject("Label7.Image"), System.Drawing.Image)
        Me.Label7.Location = New System.Drawing.Point(10, 94)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(105, 14)
        Me.Label7.TabIndex = 33
        Me.Label7.Text = "请选择操作者："
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Image = CType(resources.GetObject("Label8.Image"), System.Drawing.Image)
        Me.Label8.Location = New System.Drawing.Point(10, 61)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(98, 14)
        Me.Label8.TabIndex = 32
        Me.Label8.Text = "请选择医生： "
        '
        'Label9
        '
        Me.Label9.Image = CType(resources.GetObject("Label9.Image"), System.Drawing.Image)
        Me.Label9.Location = New System.Drawing.Point(25, 15)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(140, 20)
        Me.Label9.TabIndex = 31
        Me.Label9.Text = "选择医生"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.LightBlue
        Me.Panel4.BackgroundImage = CType(resources.GetObject("Panel4.BackgroundImage"), System.Drawing.Image)
        Me.Panel4.Controls.Add(Me.lbPatientName)
        Me.Panel4.Controls.Add(Me.lbPatientID)
        Me.Panel4.Controls.Add(Me.Label4)
        Me.Panel4.Location = New System.Drawing.Point(7, 46)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(190, 139)
        Me.Panel4.TabIndex = 31
        '
        'lbPatientName
        '
        Me.lbPatientName.AutoSize = True
        Me.lbPatientName.BackColor = System.Drawing.Color.Transparent
        Me.lbPatientName.Image = CType(resources.GetObject("lbPatientName.Image"), System.Drawing.Image)
        Me.lbPatientName.Location = New System.Drawing.Point(10, 94)
        Me.lbPatientName.Name = "lbPatientName"
        Me.lbPatientName.Size = New System.Drawing.Size(77, 14)
        Me.lbPatientName.TabIndex = 33
        Me.lbPatientName.Text = "病人名称："
        '
        'lbPatientID
        '
        Me.lbPatientID.AutoSize = True
        Me.lbPatientID.BackColor = System.Drawing.Color.Transparent
        Me.lbPatientID.Image = CType(resources.GetObject("lbPatientID.Image"), System.Drawing.Image)
        Me.lbPatientID.Location = New System.Drawing.Point(10, 60)
        Me.lbPatientID.Name = "lbPatientID"
        Me.lbPatientID.Size = New System.Drawing.Size(84, 14)
        Me.lbPatientID.TabIndex = 32
        Me.lbPatientID.Text = "病人编号： "
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Label4.Image = CType(resources.GetObject("Label4.Image"), System.Drawing.Image)
        Me.Label4.Location = New System.Drawing.Point(25, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(140, 20)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "选择病人"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Label3.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Image = CType(resources.GetObject("Label3.Image"), System.Drawing.Image)
        Me.Label3.Location = New System.Drawing.Point(42, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(107, 21)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "系统操作导航"
        '
        'tmLink
        '
        Me.tmLink.Interval = 1000
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(972, 746)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "胃电图检测与分析软件"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenudbChild.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        CType(Me.dgPatient, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        CType(Me.dgChild, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

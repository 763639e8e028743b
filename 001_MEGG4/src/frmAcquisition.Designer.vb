Partial Class frmAcquisition
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAcquisition))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.报告ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.打开ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.保存ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.另存为ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.打印ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.打印浏览ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.页面设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.数据导出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.数据导出ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.图形导出ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.滤波信号导出至ExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.原始信号导出至文本ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.滤波信号导出至文本ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.退出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.操作ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.开始ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.暂停ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.停止ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.连接设备ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.窗口ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.参数设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.实时主频ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.裁剪ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.滤波ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tspMenuInsertFoodmark = New System.Windows.Forms.ToolStripMenuItem()
        Me.tspMenuDeleteData = New System.Windows.Forms.ToolStripMenuItem()
        Me.tspMenuDeleteBefore = New System.Windows.Forms.ToolStripMenuItem()
        Me.tspMenuDeleteAfter = New System.Windows.Forms.ToolStripMenuItem()
        Me.分析ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.功率谱分析周期图ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.功率谱分析运行图ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FFT运行谱ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tspMenuSet = New System.Windows.Forms.ToolStripMenuItem()
        Me.tspMenufz = New System.Windows.Forms.ToolStripMenuItem()
        Me.tspMenuChannel = New System.Windows.Forms.ToolStripMenuItem()
        Me.报告设置ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tspMenuReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.tspMReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.报告ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.编辑报告团ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.报告设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.结果ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.显示结果ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.检查结论ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.选择报告图文ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.打印ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.打印报告ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.打印曲线图ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.打印设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.帮助ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.关于迈达ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.帮助文档HToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.进餐说明ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsb1 = New System.Windows.Forms.ToolStripSeparator()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tspError = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PatientInformation = New System.Windows.Forms.ToolStripStatusLabel()
        Me.EggFilePath = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblReLinkCount = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblReStartCount = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PrintForm1 = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(Me.components)
        Me.TimeView = New System.Windows.Forms.Timer(Me.components)
        Me.TimeAcquisition = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.HScrollBar1 = New System.Windows.Forms.HScrollBar()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.数据导出ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.数据删除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.取消选中ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tspAddPatient = New System.Windows.Forms.ToolStripMenuItem()
        Me.NumericX = New System.Windows.Forms.NumericUpDown()
        Me.NumericY = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PrintDocumentAcq = New System.Drawing.Printing.PrintDocument()
        Me.PageSetupDlg = New System.Windows.Forms.PageSetupDialog()
        Me.PrintPreviewDlg = New System.Windows.Forms.PrintPreviewDialog()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TBSpeed = New System.Windows.Forms.TrackBar()
        Me.BtPlay = New System.Windows.Forms.Button()
        Me.AxCqmDsp1 = New AxCqmDsp32.AxCqmDsp()
        Me.Timer_psd = New System.Windows.Forms.Timer(Me.components)
        Me.TimerPlay = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsb2 = New System.Windows.Forms.ToolStripSeparator()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.tspbtnOpen = New System.Windows.Forms.ToolStripButton()
        Me.tspbtnStart = New System.Windows.Forms.ToolStripButton()
        Me.tspbtnNew = New System.Windows.Forms.ToolStripButton()
        Me.tspbtnStop = New System.Windows.Forms.ToolStripButton()
        Me.tspbtnSave = New System.Windows.Forms.ToolStripButton()
        Me.tspbtnPause = New System.Windows.Forms.ToolStripButton()
        Me.tspbtnMode = New System.Windows.Forms.ToolStripButton()
        Me.tspbtnMaindsp = New System.Windows.Forms.ToolStripButton()
        Me.tspbtnPoint = New System.Windows.Forms.ToolStripButton()
        Me.tspbtnRLine = New System.Windows.Forms.ToolStripButton()
        Me.tspbtnFIR = New System.Windows.Forms.ToolStripButton()
        Me.tspbtnSelect = New System.Windows.Forms.ToolStripButton()
        Me.tspbtnFirSet = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.tspbtnDsp = New System.Windows.Forms.ToolStripButton()
        Me.tspbtnRundsp = New System.Windows.Forms.ToolStripButton()
        Me.tsbShowResult = New System.Windows.Forms.ToolStripButton()
        Me.tsbShowConclusion = New System.Windows.Forms.ToolStripButton()
        Me.tsbReportPicture = New System.Windows.Forms.ToolStripButton()
        Me.tsbReportPrint = New System.Windows.Forms.ToolStripButton()
        Me.tspbtnClose = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.NumericX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericY, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.TBSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxCqmDsp1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.报告ToolStripMenuItem, Me.操作ToolStripMenuItem, Me.窗口ToolStripMenuItem, Me.分析ToolStripMenuItem, Me.tspMenuSet, Me.tspMenuReport, Me.结果ToolStripMenuItem, Me.打印ToolStripMenuItem1, Me.帮助ToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1664, 25)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        '报告ToolStripMenuItem
        '
        Me.报告ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.打开ToolStripMenuItem, Me.保存ToolStripMenuItem1, Me.另存为ToolStripMenuItem, Me.打印ToolStripMenuItem, Me.打印浏览ToolStripMenuItem, Me.页面设置ToolStripMenuItem, Me.数据导出ToolStripMenuItem, Me.ToolStripMenuItem3, Me.退出ToolStripMenuItem})
        Me.报告ToolStripMenuItem.Name = "报告ToolStripMenuItem"
        Me.报告ToolStripMenuItem.Size = New System.Drawing.Size(58, 21)
        Me.报告ToolStripMenuItem.Text = "文件(&F)"
        '
        '打开ToolStripMenuItem
        '
        Me.打开ToolStripMenuItem.Name = "打开ToolStripMenuItem"
        Me.打开ToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.打开ToolStripMenuItem.Text = "打开(&O)"
        '
        '保存ToolStripMenuItem1
        '
        Me.保存ToolStripMenuItem1.Enabled = False
        Me.保存ToolStripMenuItem1.Name = "保存ToolStripMenuItem1"
        Me.保存ToolStripMenuItem1.Size = New System.Drawing.Size(141, 22)
        Me.保存ToolStripMenuItem1.Text = "保存"
        Me.保存ToolStripMenuItem1.Visible = False
        '
        '另存为ToolStripMenuItem
        '
        Me.另存为ToolStripMenuItem.Enabled = False
        Me.另存为ToolStripMenuItem.Name = "另存为ToolStripMenuItem"
        Me.另存为ToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.另存为ToolStripMenuItem.Text = "另存为(&S)"
        Me.另存为ToolStripMenuItem.Visible = False
        '
        '打印ToolStripMenuItem
        '
        Me.打印ToolStripMenuItem.Name = "打印ToolStripMenuItem"
        Me.打印ToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.打印ToolStripMenuItem.Text = "打印(&P)"
        '
        '打印浏览ToolStripMenuItem
        '
        Me.打印浏览ToolStripMenuItem.Name = "打印浏览ToolStripMenuItem"
        Me.打印浏览ToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.打印浏览ToolStripMenuItem.Text = "打印浏览"
        Me.打印浏览ToolStripMenuItem.Visible = False
        '
        '页面设置ToolStripMenuItem
        '
        Me.页面设置ToolStripMenuItem.Name = "页面设置ToolStripMenuItem"
        Me.页面设置ToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.页面设置ToolStripMenuItem.Text = "页面设置(&U)"
        '
        '数据导出ToolStripMenuItem
        '
        Me.数据导出ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.数据导出ToolStripMenuItem1, Me.图形导出ToolStripMenuItem1, Me.滤波信号导出至ExcelToolStripMenuItem, Me.原始信号导出至文本ToolStripMenuItem, Me.滤波信号导出至文本ToolStripMenuItem, Me.ExToolStripMenuItem})
        Me.数据导出ToolStripMenuItem.Name = "数据导出ToolStripMenuItem"
        Me.数据导出ToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.数据导出ToolStripMenuItem.Text = "导出(&E)"
        '
        '数据导出ToolStripMenuItem1
        '
        Me.数据导出ToolStripMenuItem1.Name = "数据导出ToolStripMenuItem1"
        Me.数据导出ToolStripMenuItem1.Size = New System.Drawing.Size(206, 22)
        Me.数据导出ToolStripMenuItem1.Text = "数据导出"
        Me.数据导出ToolStripMenuItem1.Visible = False
        '
        '图形导出ToolStripMenuItem1
        '
        Me.图形导出ToolStripMenuItem1.Name = "图形导出ToolStripMenuItem1"
        Me.图形导出ToolStripMenuItem1.Size = New System.Drawing.Size(206, 22)
        Me.图形导出ToolStripMenuItem1.Text = "图形导出(&G)"
        '
        '滤波信号导出至ExcelToolStripMenuItem
        '
        Me.滤波信号导出至ExcelToolStripMenuItem.Name = "滤波信号导出至ExcelToolStripMenuItem"
        Me.滤波信号导出至ExcelToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.滤波信号导出至ExcelToolStripMenuItem.Text = "滤波信号导出至Excel(&F)"
        '
        '原始信号导出至文本ToolStripMenuItem
        '
        Me.原始信号导出至文本ToolStripMenuItem.Name = "原始信号导出至文本ToolStripMenuItem"
        Me.原始信号导出至文本ToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.原始信号导出至文本ToolStripMenuItem.Text = "原始信号导出至Excel(&D)"
        '
        '滤波信号导出至文本ToolStripMenuItem
        '
        Me.滤波信号导出至文本ToolStripMenuItem.Name = "滤波信号导出至文本ToolStripMenuItem"
        Me.滤波信号导出至文本ToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.滤波信号导出至文本ToolStripMenuItem.Text = "滤波信号导出至文本(&T)"
        '
        'ExToolStripMenuItem
        '
        Me.ExToolStripMenuItem.Name = "ExToolStripMenuItem"
        Me.ExToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.ExToolStripMenuItem.Text = "原始信号导出至文本"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(138, 6)
        '
        '退出ToolStripMenuItem
        '
        Me.退出ToolStripMenuItem.Name = "退出ToolStripMenuItem"
        Me.退出ToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.退出ToolStripMenuItem.Text = "关闭(&X)"
        '
        '操作ToolStripMenuItem
        '
        Me.操作ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.开始ToolStripMenuItem, Me.暂停ToolStripMenuItem, Me.停止ToolStripMenuItem, Me.ToolStripMenuItem4, Me.连接设备ToolStripMenuItem})
        Me.操作ToolStripMenuItem.Name = "操作ToolStripMenuItem"
        Me.操作ToolStripMenuItem.Size = New System.Drawing.Size(62, 21)
        Me.操作ToolStripMenuItem.Text = "操作(&O)"
        '
        '开始ToolStripMenuItem
        '
        Me.开始ToolStripMenuItem.Name = "开始ToolStripMenuItem"
        Me.开始ToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.开始ToolStripMenuItem.Text = "开始(&S)"
        '
        '暂停ToolStripMenuItem
        '
        Me.暂停ToolStripMenuItem.Enabled = False
        Me.暂停ToolStripMenuItem.Name = "暂停ToolStripMenuItem"
        Me.暂停ToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.暂停ToolStripMenuItem.Text = "暂停(&P)"
        '
        '停止ToolStripMenuItem
        '
        Me.停止ToolStripMenuItem.Enabled = False
        Me.停止ToolStripMenuItem.Name = "停止ToolStripMenuItem"
        Me.停止ToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.停止ToolStripMenuItem.Text = "停止(&E)"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(135, 6)
        '
        '连接设备ToolStripMenuItem
        '
        Me.连接设备ToolStripMenuItem.Name = "连接设备ToolStripMenuItem"
        Me.连接设备ToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.连接设备ToolStripMenuItem.Text = "连接设备(&L)"
        '
        '窗口ToolStripMenuItem
        '
        Me.窗口ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.参数设置ToolStripMenuItem, Me.实时主频ToolStripMenuItem, Me.裁剪ToolStripMenuItem, Me.滤波ToolStripMenuItem, Me.tspMenuInsertFoodmark, Me.tspMenuDeleteData})
        Me.窗口ToolStripMenuItem.Name = "窗口ToolStripMenuItem"
        Me.窗口ToolStripMenuItem.Size = New System.Drawing.Size(59, 21)
        Me.窗口ToolStripMenuItem.Text = "编辑(&E)"
        '
        '参数设置ToolStripMenuItem
        '
        Me.参数设置ToolStripMenuItem.Name = "参数设置ToolStripMenuItem"
        Me.参数设置ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.参数设置ToolStripMenuItem.Text = "信号参数设置(&S)"
        '
        '实时主频ToolStripMenuItem
        '
        Me.实时主频ToolStripMenuItem.Name = "实时主频ToolStripMenuItem"
        Me.实时主频ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.实时主频ToolStripMenuItem.Text = "实时主频(&F)"
        '
        '裁剪ToolStripMenuItem
        '
        Me.裁剪ToolStripMenuItem.Name = "裁剪ToolStripMenuItem"
        Me.裁剪ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.裁剪ToolStripMenuItem.Text = "选择波形(&H)"
        '
        '滤波ToolStripMenuItem
        '
        Me.滤波ToolStripMenuItem.Name = "滤波ToolStripMenuItem"
        Me.滤波ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.滤波ToolStripMenuItem.Text = "滤波(&K)"
        '
        'tspMenuInsertFoodmark
        '
        Me.tspMenuInsertFoodmark.Name = "tspMenuInsertFoodmark"
        Me.tspMenuInsertFoodmark.Size = New System.Drawing.Size(163, 22)
        Me.tspMenuInsertFoodmark.Text = "插入用餐标记(&I)"
        '
        'tspMenuDeleteData
        '
        Me.tspMenuDeleteData.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspMenuDeleteBefore, Me.tspMenuDeleteAfter})
        Me.tspMenuDeleteData.Name = "tspMenuDeleteData"
        Me.tspMenuDeleteData.Size = New System.Drawing.Size(163, 22)
        Me.tspMenuDeleteData.Text = "删除数据(&D)"
        '
        'tspMenuDeleteBefore
        '
        Me.tspMenuDeleteBefore.Name = "tspMenuDeleteBefore"
        Me.tspMenuDeleteBefore.Size = New System.Drawing.Size(116, 22)
        Me.tspMenuDeleteBefore.Text = "餐前(&B)"
        '
        'tspMenuDeleteAfter
        '
        Me.tspMenuDeleteAfter.Name = "tspMenuDeleteAfter"
        Me.tspMenuDeleteAfter.Size = New System.Drawing.Size(116, 22)
        Me.tspMenuDeleteAfter.Text = "餐后(&A)"
        '
        '分析ToolStripMenuItem
        '
        Me.分析ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.功率谱分析周期图ToolStripMenuItem, Me.功率谱分析运行图ToolStripMenuItem, Me.FFT运行谱ToolStripMenuItem})
        Me.分析ToolStripMenuItem.Name = "分析ToolStripMenuItem"
        Me.分析ToolStripMenuItem.Size = New System.Drawing.Size(60, 21)
        Me.分析ToolStripMenuItem.Text = "分析(&A)"
        '
        '功率谱分析周期图ToolStripMenuItem
        '
        Me.功率谱分析周期图ToolStripMenuItem.Name = "功率谱分析周期图ToolStripMenuItem"
        Me.功率谱分析周期图ToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.功率谱分析周期图ToolStripMenuItem.Text = "功率谱分析(周期图)(&C)"
        '
        '功率谱分析运行图ToolStripMenuItem
        '
        Me.功率谱分析运行图ToolStripMenuItem.Name = "功率谱分析运行图ToolStripMenuItem"
        Me.功率谱分析运行图ToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.功率谱分析运行图ToolStripMenuItem.Text = "运行频谱分析图(&R)"
        '
        'FFT运行谱ToolStripMenuItem
        '
        Me.FFT运行谱ToolStripMenuItem.Name = "FFT运行谱ToolStripMenuItem"
        Me.FFT运行谱ToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.FFT运行谱ToolStripMenuItem.Text = "FFT运行谱(&F)"
        Me.FFT运行谱ToolStripMenuItem.Visible = False
        '
        'tspMenuSet
        '
        Me.tspMenuSet.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspMenufz, Me.tspMenuChannel, Me.报告设置ToolStripMenuItem1})
        Me.tspMenuSet.Name = "tspMenuSet"
        Me.tspMenuSet.Size = New System.Drawing.Size(59, 21)
        Me.tspMenuSet.Text = "设置(&S)"
        '
        'tspMenufz
        '
        Me.tspMenufz.Name = "tspMenufz"
        Me.tspMenufz.Size = New System.Drawing.Size(144, 22)
        Me.tspMenufz.Text = "参数设置(&M)"
        '
        'tspMenuChannel
        '
        Me.tspMenuChannel.Name = "tspMenuChannel"
        Me.tspMenuChannel.Size = New System.Drawing.Size(144, 22)
        Me.tspMenuChannel.Text = "通道设置(&C)"
        Me.tspMenuChannel.Visible = False
        '
        '报告设置ToolStripMenuItem1
        '
        Me.报告设置ToolStripMenuItem1.Name = "报告设置ToolStripMenuItem1"
        Me.报告设置ToolStripMenuItem1.Size = New System.Drawing.Size(144, 22)
        Me.报告设置ToolStripMenuItem1.Text = "报告设置(&B)"
        '
        'tspMenuReport
        '
        Me.tspMenuReport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspMReport, Me.报告ToolStripMenuItem1, Me.编辑报告团ToolStripMenuItem, Me.报告设置ToolStripMenuItem})
        Me.tspMenuReport.Name = "tspMenuReport"
        Me.tspMenuReport.Size = New System.Drawing.Size(60, 21)
        Me.tspMenuReport.Text = "报告(&R)"
        '
        'tspMReport
        '
        Me.tspMReport.Name = "tspMReport"
        Me.tspMReport.Size = New System.Drawing.Size(163, 22)
        Me.tspMReport.Text = "报告统计分析(&T)"
        Me.tspMReport.Visible = False
        '
        '报告ToolStripMenuItem1
        '
        Me.报告ToolStripMenuItem1.Name = "报告ToolStripMenuItem1"
        Me.报告ToolStripMenuItem1.Size = New System.Drawing.Size(163, 22)
        Me.报告ToolStripMenuItem1.Text = "报告(&)"
        Me.报告ToolStripMenuItem1.Visible = False
        '
        '编辑报告团ToolStripMenuItem
        '
        Me.编辑报告团ToolStripMenuItem.Name = "编辑报告团ToolStripMenuItem"
        Me.编辑报告团ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.编辑报告团ToolStripMenuItem.Text = "编辑报告"
        '
        '报告设置ToolStripMenuItem
        '
        Me.报告设置ToolStripMenuItem.Name = "报告设置ToolStripMenuItem"
        Me.报告设置ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.报告设置ToolStripMenuItem.Text = "报告设置"
        '
        '结果ToolStripMenuItem
        '
        Me.结果ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.显示结果ToolStripMenuItem, Me.检查结论ToolStripMenuItem, Me.选择报告图文ToolStripMenuItem})
        Me.结果ToolStripMenuItem.Name = "结果ToolStripMenuItem"
        Me.结果ToolStripMenuItem.Size = New System.Drawing.Size(57, 21)
        Me.结果ToolStripMenuItem.Text = "结果(&J)"
        '
        '显示结果ToolStripMenuItem
        '
        Me.显示结果ToolStripMenuItem.Name = "显示结果ToolStripMenuItem"
        Me.显示结果ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.显示结果ToolStripMenuItem.Text = "显示结果(&D)"
        '
        '检查结论ToolStripMenuItem
        '
        Me.检查结论ToolStripMenuItem.Name = "检查结论ToolStripMenuItem"
        Me.检查结论ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.检查结论ToolStripMenuItem.Text = "检查结论(&W)"
        '
        '选择报告图文ToolStripMenuItem
        '
        Me.选择报告图文ToolStripMenuItem.Name = "选择报告图文ToolStripMenuItem"
        Me.选择报告图文ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.选择报告图文ToolStripMenuItem.Text = "选择报告图片(&S)"
        '
        '打印ToolStripMenuItem1
        '
        Me.打印ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.打印报告ToolStripMenuItem, Me.打印曲线图ToolStripMenuItem, Me.打印设置ToolStripMenuItem})
        Me.打印ToolStripMenuItem1.Name = "打印ToolStripMenuItem1"
        Me.打印ToolStripMenuItem1.Size = New System.Drawing.Size(59, 21)
        Me.打印ToolStripMenuItem1.Text = "打印(&P)"
        '
        '打印报告ToolStripMenuItem
        '
        Me.打印报告ToolStripMenuItem.Name = "打印报告ToolStripMenuItem"
        Me.打印报告ToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.打印报告ToolStripMenuItem.Text = "打印报告(&W)"
        '
        '打印曲线图ToolStripMenuItem
        '
        Me.打印曲线图ToolStripMenuItem.Name = "打印曲线图ToolStripMenuItem"
        Me.打印曲线图ToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.打印曲线图ToolStripMenuItem.Text = "打印曲线图(&G)"
        '
        '打印设置ToolStripMenuItem
        '
        Me.打印设置ToolStripMenuItem.Name = "打印设置ToolStripMenuItem"
        Me.打印设置ToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.打印设置ToolStripMenuItem.Text = "打印设置(&U)"
        '
        '帮助ToolStripMenuItem
        '
        Me.帮助ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.关于迈达ToolStripMenuItem, Me.帮助文档HToolStripMenuItem, Me.进餐说明ToolStripMenuItem})
        Me.帮助ToolStripMenuItem.Name = "帮助ToolStripMenuItem"
        Me.帮助ToolStripMenuItem.Size = New System.Drawing.Size(61, 21)
        Me.帮助ToolStripMenuItem.Text = "帮助(&H)"
        '
        '关于迈达ToolStripMenuItem
        '
        Me.关于迈达ToolStripMenuItem.Name = "关于迈达ToolStripMenuItem"
        Me.关于迈达ToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.关于迈达ToolStripMenuItem.Text = "关于MEGG-4(&A)"
        '
        '帮助文档HToolStripMenuItem
        '
        Me.帮助文档HToolStripMenuItem.Name = "帮助文档HToolStripMenuItem"
        Me.帮助文档HToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.帮助文档HToolStripMenuItem.Text = "帮助文档(&H)"
        '
        '进餐说明ToolStripMenuItem
        '
        Me.进餐说明ToolStripMenuItem.Name = "进餐说明ToolStripMenuItem"
        Me.进餐说明ToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.进餐说明ToolStripMenuItem.Text = "进餐说明"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspbtnOpen, Me.ToolStripSeparator3, Me.tspbtnStart, Me.tspbtnNew, Me.tspbtnStop, Me.tspbtnSave, Me.tspbtnPause, Me.tspbtnMode, Me.ToolStripSeparator1, Me.tspbtnMaindsp, Me.tspbtnPoint, Me.tspbtnRLine, Me.tspbtnFIR, Me.tspbtnSelect, Me.tspbtnFirSet, Me.ToolStripSeparator2, Me.ToolStripButton1, Me.ToolStripSeparator6, Me.tspbtnDsp, Me.tspbtnRundsp, Me.tsb1, Me.tsbShowResult, Me.tsbShowConclusion, Me.tsbReportPicture, Me.tsbReportPrint, Me.tsb2, Me.tspbtnClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 25)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1664, 50)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 50)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 50)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 50)
        '
        'tsb1
        '
        Me.tsb1.Name = "tsb1"
        Me.tsb1.Size = New System.Drawing.Size(6, 50)
        Me.tsb1.Visible = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspError, Me.PatientInformation, Me.EggFilePath, Me.lblReLinkCount, Me.lblReStartCount})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 693)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1664, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tspError
        '
        Me.tspError.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tspError.ForeColor = System.Drawing.Color.Blue
        Me.tspError.Name = "tspError"
        Me.tspError.Size = New System.Drawing.Size(68, 17)
        Me.tspError.Text = "硬件状态"
        '
        'PatientInformation
        '
        Me.PatientInformation.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PatientInformation.ForeColor = System.Drawing.Color.Blue
        Me.PatientInformation.Name = "PatientInformation"
        Me.PatientInformation.Size = New System.Drawing.Size(83, 17)
        Me.PatientInformation.Text = "无病人信息"
        '
        'EggFilePath
        '
        Me.EggFilePath.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EggFilePath.ForeColor = System.Drawing.Color.Blue
        Me.EggFilePath.Name = "EggFilePath"
        Me.EggFilePath.Size = New System.Drawing.Size(127, 17)
        Me.EggFilePath.Text = "| 末打开采集文件 "
        '
        'lblReLinkCount
        '
        Me.lblReLinkCount.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblReLinkCount.ForeColor = System.Drawing.Color.Blue
        Me.lblReLinkCount.Name = "lblReLinkCount"
        Me.lblReLinkCount.Size = New System.Drawing.Size(83, 17)
        Me.lblReLinkCount.Text = "重启USB：0"
        '
        'lblReStartCount
        '
        Me.lblReStartCount.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblReStartCount.ForeColor = System.Drawing.Color.Blue
        Me.lblReStartCount.Name = "lblReStartCount"
        Me.lblReStartCount.Size = New System.Drawing.Size(113, 17)
        Me.lblReStartCount.Text = "模拟插拔USB：0"
        '
        'PrintForm1
        '
        Me.PrintForm1.DocumentName = "document"
        Me.PrintForm1.Form = Me
        Me.PrintForm1.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter
        Me.PrintForm1.PrinterSettings = CType(resources.GetObject("PrintForm1.PrinterSettings"), System.Drawing.Printing.PrinterSettings)
        Me.PrintForm1.PrintFileName = Nothing
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.HScrollBar1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 75)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1379, 618)
        Me.Panel1.TabIndex = 3
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(371, 261)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(159, 62)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'HScrollBar1
        '
        Me.HScrollBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.HScrollBar1.Location = New System.Drawing.Point(0, 604)
        Me.HScrollBar1.Name = "HScrollBar1"
        Me.HScrollBar1.Size = New System.Drawing.Size(1379, 14)
        Me.HScrollBar1.TabIndex = 0
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.数据导出ToolStripMenuItem2, Me.数据删除ToolStripMenuItem, Me.取消选中ToolStripMenuItem, Me.ToolStripSeparator5, Me.tspAddPatient})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(125, 98)
        '
        '数据导出ToolStripMenuItem2
        '
        Me.数据导出ToolStripMenuItem2.Name = "数据导出ToolStripMenuItem2"
        Me.数据导出ToolStripMenuItem2.Size = New System.Drawing.Size(124, 22)
        Me.数据导出ToolStripMenuItem2.Text = "数据导出"
        '
        '数据删除ToolStripMenuItem
        '
        Me.数据删除ToolStripMenuItem.Name = "数据删除ToolStripMenuItem"
        Me.数据删除ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.数据删除ToolStripMenuItem.Text = "数据删除"
        '
        '取消选中ToolStripMenuItem
        '
        Me.取消选中ToolStripMenuItem.Name = "取消选中ToolStripMenuItem"
        Me.取消选中ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.取消选中ToolStripMenuItem.Text = "取消选中"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(121, 6)
        '
        'tspAddPatient
        '
        Me.tspAddPatient.Name = "tspAddPatient"
        Me.tspAddPatient.Size = New System.Drawing.Size(124, 22)
        Me.tspAddPatient.Text = "新增患者"
        '
        'NumericX
        '
        Me.NumericX.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NumericX.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.NumericX.Location = New System.Drawing.Point(1141, 34)
        Me.NumericX.Name = "NumericX"
        Me.NumericX.Size = New System.Drawing.Size(59, 26)
        Me.NumericX.TabIndex = 10
        Me.NumericX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NumericY
        '
        Me.NumericY.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NumericY.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.NumericY.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericY.Location = New System.Drawing.Point(1243, 34)
        Me.NumericY.Maximum = New Decimal(New Integer() {2500, 0, 0, 0})
        Me.NumericY.Name = "NumericY"
        Me.NumericY.Size = New System.Drawing.Size(59, 26)
        Me.NumericY.TabIndex = 9
        Me.NumericY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(1207, 38)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 16)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Y轴:"
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(1104, 38)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 16)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "X轴:"
        '
        'PageSetupDlg
        '
        Me.PageSetupDlg.Document = Me.PrintDocumentAcq
        '
        'PrintPreviewDlg
        '
        Me.PrintPreviewDlg.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDlg.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDlg.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDlg.Document = Me.PrintDocumentAcq
        Me.PrintPreviewDlg.Enabled = True
        Me.PrintPreviewDlg.Icon = CType(resources.GetObject("PrintPreviewDlg.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDlg.Name = "PrintPreviewDlg"
        Me.PrintPreviewDlg.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.AxCqmDsp1)
        Me.Panel2.Controls.Add(Me.PictureBox2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(1379, 75)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(285, 618)
        Me.Panel2.TabIndex = 12
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.TBSpeed)
        Me.Panel3.Controls.Add(Me.BtPlay)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 575)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(285, 43)
        Me.Panel3.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(231, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 12)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Fast"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(145, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 12)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Normal"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(68, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Slow"
        '
        'TBSpeed
        '
        Me.TBSpeed.AutoSize = False
        Me.TBSpeed.Enabled = False
        Me.TBSpeed.Location = New System.Drawing.Point(68, 3)
        Me.TBSpeed.Maximum = 6
        Me.TBSpeed.Name = "TBSpeed"
        Me.TBSpeed.Size = New System.Drawing.Size(191, 27)
        Me.TBSpeed.TabIndex = 1
        Me.TBSpeed.Value = 1
        '
        'BtPlay
        '
        Me.BtPlay.Enabled = False
        Me.BtPlay.Location = New System.Drawing.Point(23, 7)
        Me.BtPlay.Name = "BtPlay"
        Me.BtPlay.Size = New System.Drawing.Size(30, 30)
        Me.BtPlay.TabIndex = 0
        Me.BtPlay.UseVisualStyleBackColor = True
        '
        'AxCqmDsp1
        '
        Me.AxCqmDsp1.Enabled = True
        Me.AxCqmDsp1.Location = New System.Drawing.Point(0, 0)
        Me.AxCqmDsp1.Name = "AxCqmDsp1"
        Me.AxCqmDsp1.OcxState = CType(resources.GetObject("AxCqmDsp1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxCqmDsp1.Size = New System.Drawing.Size(105, 108)
        Me.AxCqmDsp1.TabIndex = 4
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 50)
        '
        'tsb2
        '
        Me.tsb2.Name = "tsb2"
        Me.tsb2.Size = New System.Drawing.Size(6, 50)
        Me.tsb2.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(1379, 604)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox2.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(285, 618)
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'tspbtnOpen
        '
        Me.tspbtnOpen.Image = My.Resources.Resources.open1
        Me.tspbtnOpen.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspbtnOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbtnOpen.Name = "tspbtnOpen"
        Me.tspbtnOpen.Size = New System.Drawing.Size(36, 47)
        Me.tspbtnOpen.Text = "打开"
        Me.tspbtnOpen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tspbtnStart
        '
        Me.tspbtnStart.Image = CType(resources.GetObject("tspbtnStart.Image"), System.Drawing.Image)
        Me.tspbtnStart.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspbtnStart.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbtnStart.Name = "tspbtnStart"
        Me.tspbtnStart.Size = New System.Drawing.Size(36, 47)
        Me.tspbtnStart.Text = "开始"
        Me.tspbtnStart.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tspbtnNew
        '
        Me.tspbtnNew.Image = CType(resources.GetObject("tspbtnNew.Image"), System.Drawing.Image)
        Me.tspbtnNew.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspbtnNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbtnNew.Name = "tspbtnNew"
        Me.tspbtnNew.Size = New System.Drawing.Size(36, 47)
        Me.tspbtnNew.Text = "新建"
        Me.tspbtnNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tspbtnNew.Visible = False
        '
        'tspbtnStop
        '
        Me.tspbtnStop.Enabled = False
        Me.tspbtnStop.Image = CType(resources.GetObject("tspbtnStop.Image"), System.Drawing.Image)
        Me.tspbtnStop.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspbtnStop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbtnStop.Name = "tspbtnStop"
        Me.tspbtnStop.Size = New System.Drawing.Size(36, 47)
        Me.tspbtnStop.Text = "停止"
        Me.tspbtnStop.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tspbtnSave
        '
        Me.tspbtnSave.Image = CType(resources.GetObject("tspbtnSave.Image"), System.Drawing.Image)
        Me.tspbtnSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspbtnSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbtnSave.Name = "tspbtnSave"
        Me.tspbtnSave.Size = New System.Drawing.Size(48, 47)
        Me.tspbtnSave.Text = "另存为"
        Me.tspbtnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tspbtnSave.Visible = False
        '
        'tspbtnPause
        '
        Me.tspbtnPause.Enabled = False
        Me.tspbtnPause.Image = CType(resources.GetObject("tspbtnPause.Image"), System.Drawing.Image)
        Me.tspbtnPause.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspbtnPause.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbtnPause.Name = "tspbtnPause"
        Me.tspbtnPause.Size = New System.Drawing.Size(36, 47)
        Me.tspbtnPause.Text = "暂停"
        Me.tspbtnPause.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tspbtnMode
        '
        Me.tspbtnMode.Image = My.Resources.Resources.d_mode
        Me.tspbtnMode.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspbtnMode.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbtnMode.Name = "tspbtnMode"
        Me.tspbtnMode.Size = New System.Drawing.Size(60, 47)
        Me.tspbtnMode.Text = "显示模式"
        Me.tspbtnMode.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tspbtnMaindsp
        '
        Me.tspbtnMaindsp.Image = My.Resources.Resources.zhu
        Me.tspbtnMaindsp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspbtnMaindsp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbtnMaindsp.Name = "tspbtnMaindsp"
        Me.tspbtnMaindsp.Size = New System.Drawing.Size(36, 47)
        Me.tspbtnMaindsp.Text = "主频"
        Me.tspbtnMaindsp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tspbtnPoint
        '
        Me.tspbtnPoint.Image = My.Resources.Resources.wei
        Me.tspbtnPoint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspbtnPoint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbtnPoint.Name = "tspbtnPoint"
        Me.tspbtnPoint.Size = New System.Drawing.Size(60, 47)
        Me.tspbtnPoint.Text = "电极位置"
        Me.tspbtnPoint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tspbtnRLine
        '
        Me.tspbtnRLine.Image = CType(resources.GetObject("tspbtnRLine.Image"), System.Drawing.Image)
        Me.tspbtnRLine.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspbtnRLine.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbtnRLine.Name = "tspbtnRLine"
        Me.tspbtnRLine.Size = New System.Drawing.Size(36, 47)
        Me.tspbtnRLine.Text = "标线"
        Me.tspbtnRLine.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tspbtnFIR
        '
        Me.tspbtnFIR.Image = My.Resources.Resources.filter
        Me.tspbtnFIR.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspbtnFIR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbtnFIR.Name = "tspbtnFIR"
        Me.tspbtnFIR.Size = New System.Drawing.Size(36, 47)
        Me.tspbtnFIR.Text = "滤波"
        Me.tspbtnFIR.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tspbtnFIR.Visible = False
        '
        'tspbtnSelect
        '
        Me.tspbtnSelect.Image = My.Resources.Resources._select
        Me.tspbtnSelect.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspbtnSelect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbtnSelect.Name = "tspbtnSelect"
        Me.tspbtnSelect.Size = New System.Drawing.Size(60, 47)
        Me.tspbtnSelect.Text = "选择波形"
        Me.tspbtnSelect.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tspbtnSelect.Visible = False
        '
        'tspbtnFirSet
        '
        Me.tspbtnFirSet.Image = My.Resources.Resources.set1
        Me.tspbtnFirSet.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspbtnFirSet.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbtnFirSet.Name = "tspbtnFirSet"
        Me.tspbtnFirSet.Size = New System.Drawing.Size(36, 47)
        Me.tspbtnFirSet.Text = "设置"
        Me.tspbtnFirSet.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tspbtnFirSet.Visible = False
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.pz
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 47)
        Me.ToolStripButton1.Text = "截图"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tspbtnDsp
        '
        Me.tspbtnDsp.Image = My.Resources.Resources.two
        Me.tspbtnDsp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspbtnDsp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbtnDsp.Name = "tspbtnDsp"
        Me.tspbtnDsp.Size = New System.Drawing.Size(48, 47)
        Me.tspbtnDsp.Text = "功率谱"
        Me.tspbtnDsp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tspbtnDsp.Visible = False
        '
        'tspbtnRundsp
        '
        Me.tspbtnRundsp.Image = My.Resources.Resources.san
        Me.tspbtnRundsp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspbtnRundsp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbtnRundsp.Name = "tspbtnRundsp"
        Me.tspbtnRundsp.Size = New System.Drawing.Size(48, 47)
        Me.tspbtnRundsp.Text = "运行谱"
        Me.tspbtnRundsp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tspbtnRundsp.Visible = False
        '
        'tsbShowResult
        '
        Me.tsbShowResult.Image = My.Resources.Resources.Grid_32x32
        Me.tsbShowResult.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbShowResult.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbShowResult.Name = "tsbShowResult"
        Me.tsbShowResult.Size = New System.Drawing.Size(60, 47)
        Me.tsbShowResult.Text = "显示结果"
        Me.tsbShowResult.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbShowResult.Visible = False
        '
        'tsbShowConclusion
        '
        Me.tsbShowConclusion.Image = My.Resources.Resources.ChartsShowLegend_32x32
        Me.tsbShowConclusion.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbShowConclusion.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbShowConclusion.Name = "tsbShowConclusion"
        Me.tsbShowConclusion.Size = New System.Drawing.Size(60, 47)
        Me.tsbShowConclusion.Text = "检查结论"
        Me.tsbShowConclusion.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbShowConclusion.Visible = False
        '
        'tsbReportPicture
        '
        Me.tsbReportPicture.Image = My.Resources.Resources.Image_32x32
        Me.tsbReportPicture.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbReportPicture.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbReportPicture.Name = "tsbReportPicture"
        Me.tsbReportPicture.Size = New System.Drawing.Size(84, 47)
        Me.tsbReportPicture.Text = "选择报告图片"
        Me.tsbReportPicture.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbReportPicture.Visible = False
        '
        'tsbReportPrint
        '
        Me.tsbReportPrint.Image = My.Resources.Resources.Print_32x32
        Me.tsbReportPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbReportPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbReportPrint.Name = "tsbReportPrint"
        Me.tsbReportPrint.Size = New System.Drawing.Size(60, 47)
        Me.tsbReportPrint.Text = "打印报告"
        Me.tsbReportPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbReportPrint.Visible = False
        '
        'tspbtnClose
        '
        Me.tspbtnClose.Image = My.Resources.Resources._17
        Me.tspbtnClose.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspbtnClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbtnClose.Name = "tspbtnClose"
        Me.tspbtnClose.Size = New System.Drawing.Size(36, 47)
        Me.tspbtnClose.Text = "关闭"
        Me.tspbtnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'frmAcquisition
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(1664, 715)
        Me.Controls.Add(Me.NumericY)
        Me.Controls.Add(Me.NumericX)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmAcquisition"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "胃电图信号记录"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.NumericX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericY, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.TBSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxCqmDsp1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

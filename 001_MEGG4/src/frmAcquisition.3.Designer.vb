Partial Class frmAcquisition
    Inherits System.Windows.Forms.Form

#Region "Windows 窗体设计器生成的代码 "

    Friend WithEvents NumericY As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 数据导出ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 数据删除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 分析ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 功率谱分析周期图ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 功率谱分析运行图ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspbtnDsp As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspbtnRundsp As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspError As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tspbtnMode As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspMenuReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspMReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspbtnNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents PatientInformation As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents EggFilePath As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents 报告ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintDocumentAcq As System.Drawing.Printing.PrintDocument
    Friend WithEvents PageSetupDlg As System.Windows.Forms.PageSetupDialog
    Friend WithEvents 页面设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintPreviewDlg As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents 滤波信号导出至ExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspbtnRLine As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Timer_psd As System.Windows.Forms.Timer
    Friend WithEvents 原始信号导出至文本ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 滤波信号导出至文本ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AxCqmDsp1 As AxCqmDsp32.AxCqmDsp
    Friend WithEvents 编辑报告团ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspMenuSet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspMenufz As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspMenuChannel As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents FFT运行谱ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 取消选中ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 报告设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 结果ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 显示结果ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 检查结论ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 选择报告图文ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 打印ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 打印报告ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 打印曲线图ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
#End Region
End Class

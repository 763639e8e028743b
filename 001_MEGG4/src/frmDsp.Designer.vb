<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDsp
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDsp))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.文件ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.打开ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.保存ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.另存为ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.打印ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.打印设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.导出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.数据导出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.图形导出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.关闭ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.编辑ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.功率单位转换ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.频率范围选择ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.参数设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.报告ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.帮助ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.关于迈达ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.帮忙ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tspbtnNew = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.tspbtnParameter = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tspbtnKedu = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.tspCmbHz = New System.Windows.Forms.ToolStripComboBox
        Me.tspbtnClose = New System.Windows.Forms.ToolStripButton
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.AxCqmDsp1 = New AxCqmDsp32.AxCqmDsp
        Me.Button1 = New System.Windows.Forms.Button
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxCqmDsp1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.文件ToolStripMenuItem, Me.编辑ToolStripMenuItem, Me.报告ToolStripMenuItem, Me.帮助ToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(828, 25)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        Me.MenuStrip1.Visible = False
        '
        '文件ToolStripMenuItem
        '
        Me.文件ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.打开ToolStripMenuItem, Me.保存ToolStripMenuItem, Me.另存为ToolStripMenuItem, Me.ToolStripMenuItem1, Me.打印ToolStripMenuItem, Me.打印设置ToolStripMenuItem, Me.ToolStripMenuItem2, Me.导出ToolStripMenuItem, Me.ToolStripMenuItem3, Me.关闭ToolStripMenuItem})
        Me.文件ToolStripMenuItem.Name = "文件ToolStripMenuItem"
        Me.文件ToolStripMenuItem.Size = New System.Drawing.Size(58, 21)
        Me.文件ToolStripMenuItem.Text = "文件(&F)"
        '
        '打开ToolStripMenuItem
        '
        Me.打开ToolStripMenuItem.Name = "打开ToolStripMenuItem"
        Me.打开ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.打开ToolStripMenuItem.Text = "打开(&O)"
        '
        '保存ToolStripMenuItem
        '
        Me.保存ToolStripMenuItem.Name = "保存ToolStripMenuItem"
        Me.保存ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.保存ToolStripMenuItem.Text = "保存"
        Me.保存ToolStripMenuItem.Visible = False
        '
        '另存为ToolStripMenuItem
        '
        Me.另存为ToolStripMenuItem.Name = "另存为ToolStripMenuItem"
        Me.另存为ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.另存为ToolStripMenuItem.Text = "另存为"
        Me.另存为ToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(121, 6)
        Me.ToolStripMenuItem1.Visible = False
        '
        '打印ToolStripMenuItem
        '
        Me.打印ToolStripMenuItem.Name = "打印ToolStripMenuItem"
        Me.打印ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.打印ToolStripMenuItem.Text = "打印"
        Me.打印ToolStripMenuItem.Visible = False
        '
        '打印设置ToolStripMenuItem
        '
        Me.打印设置ToolStripMenuItem.Name = "打印设置ToolStripMenuItem"
        Me.打印设置ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.打印设置ToolStripMenuItem.Text = "打印设置"
        Me.打印设置ToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(121, 6)
        Me.ToolStripMenuItem2.Visible = False
        '
        '导出ToolStripMenuItem
        '
        Me.导出ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.数据导出ToolStripMenuItem, Me.图形导出ToolStripMenuItem})
        Me.导出ToolStripMenuItem.Name = "导出ToolStripMenuItem"
        Me.导出ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.导出ToolStripMenuItem.Text = "导出"
        Me.导出ToolStripMenuItem.Visible = False
        '
        '数据导出ToolStripMenuItem
        '
        Me.数据导出ToolStripMenuItem.Name = "数据导出ToolStripMenuItem"
        Me.数据导出ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.数据导出ToolStripMenuItem.Text = "数据导出"
        '
        '图形导出ToolStripMenuItem
        '
        Me.图形导出ToolStripMenuItem.Name = "图形导出ToolStripMenuItem"
        Me.图形导出ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.图形导出ToolStripMenuItem.Text = "图形导出"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(121, 6)
        '
        '关闭ToolStripMenuItem
        '
        Me.关闭ToolStripMenuItem.Name = "关闭ToolStripMenuItem"
        Me.关闭ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.关闭ToolStripMenuItem.Text = "关闭(&X)"
        '
        '编辑ToolStripMenuItem
        '
        Me.编辑ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.功率单位转换ToolStripMenuItem, Me.频率范围选择ToolStripMenuItem, Me.参数设置ToolStripMenuItem})
        Me.编辑ToolStripMenuItem.Name = "编辑ToolStripMenuItem"
        Me.编辑ToolStripMenuItem.Size = New System.Drawing.Size(59, 21)
        Me.编辑ToolStripMenuItem.Text = "编辑(&E)"
        '
        '功率单位转换ToolStripMenuItem
        '
        Me.功率单位转换ToolStripMenuItem.Name = "功率单位转换ToolStripMenuItem"
        Me.功率单位转换ToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.功率单位转换ToolStripMenuItem.Text = "功率单位转换(&D)"
        '
        '频率范围选择ToolStripMenuItem
        '
        Me.频率范围选择ToolStripMenuItem.Name = "频率范围选择ToolStripMenuItem"
        Me.频率范围选择ToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.频率范围选择ToolStripMenuItem.Text = "频率范围选择"
        Me.频率范围选择ToolStripMenuItem.Visible = False
        '
        '参数设置ToolStripMenuItem
        '
        Me.参数设置ToolStripMenuItem.Name = "参数设置ToolStripMenuItem"
        Me.参数设置ToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.参数设置ToolStripMenuItem.Text = "参数设置"
        Me.参数设置ToolStripMenuItem.Visible = False
        '
        '报告ToolStripMenuItem
        '
        Me.报告ToolStripMenuItem.Name = "报告ToolStripMenuItem"
        Me.报告ToolStripMenuItem.Size = New System.Drawing.Size(44, 21)
        Me.报告ToolStripMenuItem.Text = "报告"
        Me.报告ToolStripMenuItem.Visible = False
        '
        '帮助ToolStripMenuItem
        '
        Me.帮助ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.关于迈达ToolStripMenuItem, Me.帮忙ToolStripMenuItem})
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
        '帮忙ToolStripMenuItem
        '
        Me.帮忙ToolStripMenuItem.Name = "帮忙ToolStripMenuItem"
        Me.帮忙ToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.帮忙ToolStripMenuItem.Text = "帮助"
        Me.帮忙ToolStripMenuItem.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspbtnNew, Me.ToolStripButton1, Me.ToolStripSeparator1, Me.ToolStripButton2, Me.ToolStripButton3, Me.tspbtnParameter, Me.ToolStripSeparator2, Me.tspbtnKedu, Me.ToolStripSeparator3, Me.ToolStripLabel1, Me.tspCmbHz, Me.tspbtnClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(828, 40)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tspbtnNew
        '
        Me.tspbtnNew.Image = My.Resources.Resources.open1
        Me.tspbtnNew.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspbtnNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbtnNew.Name = "tspbtnNew"
        Me.tspbtnNew.Size = New System.Drawing.Size(36, 37)
        Me.tspbtnNew.Text = "打开"
        Me.tspbtnNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tspbtnNew.Visible = False
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.save
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 37)
        Me.ToolStripButton1.Text = "保存"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton1.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 40)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.zhuan
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(60, 37)
        Me.ToolStripButton2.Text = "单位转换"
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton2.Visible = False
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = My.Resources.Resources._select
        Me.ToolStripButton3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(60, 37)
        Me.ToolStripButton3.Text = "频率选择"
        Me.ToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton3.Visible = False
        '
        'tspbtnParameter
        '
        Me.tspbtnParameter.Image = My.Resources.Resources.set1
        Me.tspbtnParameter.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspbtnParameter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbtnParameter.Name = "tspbtnParameter"
        Me.tspbtnParameter.Size = New System.Drawing.Size(60, 37)
        Me.tspbtnParameter.Text = "参数设置"
        Me.tspbtnParameter.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tspbtnParameter.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 40)
        '
        'tspbtnKedu
        '
        Me.tspbtnKedu.Image = CType(resources.GetObject("tspbtnKedu.Image"), System.Drawing.Image)
        Me.tspbtnKedu.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspbtnKedu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbtnKedu.Name = "tspbtnKedu"
        Me.tspbtnKedu.Size = New System.Drawing.Size(36, 37)
        Me.tspbtnKedu.Text = "刻度"
        Me.tspbtnKedu.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tspbtnKedu.Visible = False
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 40)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(92, 37)
        Me.ToolStripLabel1.Text = "频率显示范围："
        '
        'tspCmbHz
        '
        Me.tspCmbHz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tspCmbHz.DropDownWidth = 50
        Me.tspCmbHz.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tspCmbHz.Items.AddRange(New Object() {"10", "12", "18", "30"})
        Me.tspCmbHz.Name = "tspCmbHz"
        Me.tspCmbHz.Size = New System.Drawing.Size(75, 40)
        '
        'tspbtnClose
        '
        Me.tspbtnClose.Image = My.Resources.Resources._17
        Me.tspbtnClose.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspbtnClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbtnClose.Name = "tspbtnClose"
        Me.tspbtnClose.Size = New System.Drawing.Size(36, 37)
        Me.tspbtnClose.Text = "关闭"
        Me.tspbtnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 452)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(828, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'Timer1
        '
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Location = New System.Drawing.Point(0, 40)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(828, 412)
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'AxCqmDsp1
        '
        Me.AxCqmDsp1.Enabled = True
        Me.AxCqmDsp1.Location = New System.Drawing.Point(292, 211)
        Me.AxCqmDsp1.Name = "AxCqmDsp1"
        Me.AxCqmDsp1.OcxState = CType(resources.GetObject("AxCqmDsp1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxCqmDsp1.Size = New System.Drawing.Size(29, 29)
        Me.AxCqmDsp1.TabIndex = 5
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(292, 200)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(148, 61)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'frmDsp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(828, 474)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.AxCqmDsp1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmDsp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "功率谱分析(周期图)"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxCqmDsp1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents 文件ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 保存ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 另存为ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 导出ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 数据导出ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 图形导出ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 打印ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 打印设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents 关闭ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 编辑ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 功率单位转换ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 频率范围选择ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 参数设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 报告ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 帮助ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 关于迈达ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 帮忙ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspbtnParameter As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspbtnNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents 打开ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspbtnClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents tspbtnKedu As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspCmbHz As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AxCqmDsp1 As AxCqmDsp32.AxCqmDsp
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class

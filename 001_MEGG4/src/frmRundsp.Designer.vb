<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRundsp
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

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.文件ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.打开ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.保存ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.另存为ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.打印ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.打印设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.导出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.数据导出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.图形导出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.关闭ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.报告ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.帮忙ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.关于迈达ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.帮助文档ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tspbtnNew = New System.Windows.Forms.ToolStripButton()
        Me.tspbtnSave = New System.Windows.Forms.ToolStripButton()
        Me.tspbtnPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.tspbtnClose = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.文件ToolStripMenuItem, Me.报告ToolStripMenuItem, Me.帮忙ToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(823, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        Me.MenuStrip1.Visible = False
        '
        '文件ToolStripMenuItem
        '
        Me.文件ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.打开ToolStripMenuItem, Me.保存ToolStripMenuItem, Me.另存为ToolStripMenuItem, Me.ToolStripMenuItem1, Me.打印ToolStripMenuItem, Me.打印设置ToolStripMenuItem, Me.ToolStripMenuItem2, Me.导出ToolStripMenuItem, Me.ToolStripMenuItem3, Me.关闭ToolStripMenuItem})
        Me.文件ToolStripMenuItem.Name = "文件ToolStripMenuItem"
        Me.文件ToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.文件ToolStripMenuItem.Text = "文件"
        '
        '打开ToolStripMenuItem
        '
        Me.打开ToolStripMenuItem.Name = "打开ToolStripMenuItem"
        Me.打开ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.打开ToolStripMenuItem.Text = "打开"
        Me.打开ToolStripMenuItem.Visible = False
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
        Me.ToolStripMenuItem3.Visible = False
        '
        '关闭ToolStripMenuItem
        '
        Me.关闭ToolStripMenuItem.Name = "关闭ToolStripMenuItem"
        Me.关闭ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.关闭ToolStripMenuItem.Text = "关闭"
        '
        '报告ToolStripMenuItem
        '
        Me.报告ToolStripMenuItem.Name = "报告ToolStripMenuItem"
        Me.报告ToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.报告ToolStripMenuItem.Text = "报告"
        '
        '帮忙ToolStripMenuItem
        '
        Me.帮忙ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.关于迈达ToolStripMenuItem, Me.帮助文档ToolStripMenuItem})
        Me.帮忙ToolStripMenuItem.Name = "帮忙ToolStripMenuItem"
        Me.帮忙ToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.帮忙ToolStripMenuItem.Text = "帮助"
        '
        '关于迈达ToolStripMenuItem
        '
        Me.关于迈达ToolStripMenuItem.Name = "关于迈达ToolStripMenuItem"
        Me.关于迈达ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.关于迈达ToolStripMenuItem.Text = "关于迈达"
        '
        '帮助文档ToolStripMenuItem
        '
        Me.帮助文档ToolStripMenuItem.Name = "帮助文档ToolStripMenuItem"
        Me.帮助文档ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.帮助文档ToolStripMenuItem.Text = "帮助文档"
        Me.帮助文档ToolStripMenuItem.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspbtnNew, Me.tspbtnSave, Me.tspbtnPrint, Me.ToolStripButton4, Me.ToolStripSeparator1, Me.ToolStripButton1, Me.tspbtnClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(823, 41)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tspbtnNew
        '
        Me.tspbtnNew.Image = My.Resources.Resources.open1
        Me.tspbtnNew.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspbtnNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbtnNew.Name = "tspbtnNew"
        Me.tspbtnNew.Size = New System.Drawing.Size(36, 38)
        Me.tspbtnNew.Text = "打开"
        Me.tspbtnNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tspbtnNew.Visible = False
        '
        'tspbtnSave
        '
        Me.tspbtnSave.Image = My.Resources.Resources.save
        Me.tspbtnSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspbtnSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbtnSave.Name = "tspbtnSave"
        Me.tspbtnSave.Size = New System.Drawing.Size(36, 38)
        Me.tspbtnSave.Text = "保存"
        Me.tspbtnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tspbtnSave.Visible = False
        '
        'tspbtnPrint
        '
        Me.tspbtnPrint.Image = My.Resources.Resources.print
        Me.tspbtnPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspbtnPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbtnPrint.Name = "tspbtnPrint"
        Me.tspbtnPrint.Size = New System.Drawing.Size(36, 38)
        Me.tspbtnPrint.Text = "打印"
        Me.tspbtnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tspbtnPrint.Visible = False
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = My.Resources.Resources.view
        Me.ToolStripButton4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(36, 38)
        Me.ToolStripButton4.Text = "报告"
        Me.ToolStripButton4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 41)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.pz1
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 38)
        Me.ToolStripButton1.Text = "截图"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tspbtnClose
        '
        Me.tspbtnClose.Image = My.Resources.Resources._17
        Me.tspbtnClose.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspbtnClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbtnClose.Name = "tspbtnClose"
        Me.tspbtnClose.Size = New System.Drawing.Size(36, 38)
        Me.tspbtnClose.Text = "关闭"
        Me.tspbtnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 529)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(823, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(823, 529)
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'frmRundsp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(823, 551)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimizeBox = False
        Me.Name = "frmRundsp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "运行频谱分析图"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents 文件ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 打开ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 保存ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 另存为ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 打印ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 打印设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents 导出ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 数据导出ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 图形导出ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 关闭ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 报告ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 帮忙ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 关于迈达ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 帮助文档ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspbtnNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspbtnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspbtnPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspbtnClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
End Class

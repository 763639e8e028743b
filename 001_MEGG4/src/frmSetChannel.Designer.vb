<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetChannel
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
        Me.grpAnalyse = New System.Windows.Forms.GroupBox()
        Me.ckbAnalyse1 = New System.Windows.Forms.CheckBox()
        Me.ckbAnalyse2 = New System.Windows.Forms.CheckBox()
        Me.ckbAnalyse3 = New System.Windows.Forms.CheckBox()
        Me.ckbAnalyse4 = New System.Windows.Forms.CheckBox()
        Me.grpStomach = New System.Windows.Forms.GroupBox()
        Me.ckbStomach1 = New System.Windows.Forms.CheckBox()
        Me.ckbStomach2 = New System.Windows.Forms.CheckBox()
        Me.ckbStomach3 = New System.Windows.Forms.CheckBox()
        Me.ckbStomach4 = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbWeidou = New System.Windows.Forms.ComboBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.grpAnalyse.SuspendLayout()
        Me.grpStomach.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpAnalyse
        '
        Me.grpAnalyse.Controls.Add(Me.ckbAnalyse4)
        Me.grpAnalyse.Controls.Add(Me.ckbAnalyse3)
        Me.grpAnalyse.Controls.Add(Me.ckbAnalyse2)
        Me.grpAnalyse.Controls.Add(Me.ckbAnalyse1)
        Me.grpAnalyse.Location = New System.Drawing.Point(12, 12)
        Me.grpAnalyse.Name = "grpAnalyse"
        Me.grpAnalyse.Size = New System.Drawing.Size(300, 48)
        Me.grpAnalyse.TabIndex = 0
        Me.grpAnalyse.TabStop = False
        Me.grpAnalyse.Text = "分析通道"
        '
        'ckbAnalyse1
        '
        Me.ckbAnalyse1.AutoSize = True
        Me.ckbAnalyse1.Location = New System.Drawing.Point(16, 20)
        Me.ckbAnalyse1.Name = "ckbAnalyse1"
        Me.ckbAnalyse1.Size = New System.Drawing.Size(54, 16)
        Me.ckbAnalyse1.TabIndex = 0
        Me.ckbAnalyse1.Text = "通道1"
        Me.ckbAnalyse1.UseVisualStyleBackColor = True
        '
        'ckbAnalyse2
        '
        Me.ckbAnalyse2.AutoSize = True
        Me.ckbAnalyse2.Location = New System.Drawing.Point(86, 20)
        Me.ckbAnalyse2.Name = "ckbAnalyse2"
        Me.ckbAnalyse2.Size = New System.Drawing.Size(54, 16)
        Me.ckbAnalyse2.TabIndex = 1
        Me.ckbAnalyse2.Text = "通道2"
        Me.ckbAnalyse2.UseVisualStyleBackColor = True
        '
        'ckbAnalyse3
        '
        Me.ckbAnalyse3.AutoSize = True
        Me.ckbAnalyse3.Location = New System.Drawing.Point(156, 20)
        Me.ckbAnalyse3.Name = "ckbAnalyse3"
        Me.ckbAnalyse3.Size = New System.Drawing.Size(54, 16)
        Me.ckbAnalyse3.TabIndex = 2
        Me.ckbAnalyse3.Text = "通道3"
        Me.ckbAnalyse3.UseVisualStyleBackColor = True
        '
        'ckbAnalyse4
        '
        Me.ckbAnalyse4.AutoSize = True
        Me.ckbAnalyse4.Location = New System.Drawing.Point(226, 20)
        Me.ckbAnalyse4.Name = "ckbAnalyse4"
        Me.ckbAnalyse4.Size = New System.Drawing.Size(54, 16)
        Me.ckbAnalyse4.TabIndex = 3
        Me.ckbAnalyse4.Text = "通道4"
        Me.ckbAnalyse4.UseVisualStyleBackColor = True
        '
        'grpStomach
        '
        Me.grpStomach.Controls.Add(Me.ckbStomach4)
        Me.grpStomach.Controls.Add(Me.ckbStomach3)
        Me.grpStomach.Controls.Add(Me.ckbStomach2)
        Me.grpStomach.Controls.Add(Me.ckbStomach1)
        Me.grpStomach.Location = New System.Drawing.Point(12, 66)
        Me.grpStomach.Name = "grpStomach"
        Me.grpStomach.Size = New System.Drawing.Size(300, 48)
        Me.grpStomach.TabIndex = 1
        Me.grpStomach.TabStop = False
        Me.grpStomach.Text = "整体胃通道"
        '
        'ckbStomach1
        '
        Me.ckbStomach1.AutoSize = True
        Me.ckbStomach1.Location = New System.Drawing.Point(16, 20)
        Me.ckbStomach1.Name = "ckbStomach1"
        Me.ckbStomach1.Size = New System.Drawing.Size(54, 16)
        Me.ckbStomach1.TabIndex = 0
        Me.ckbStomach1.Text = "通道1"
        Me.ckbStomach1.UseVisualStyleBackColor = True
        '
        'ckbStomach2
        '
        Me.ckbStomach2.AutoSize = True
        Me.ckbStomach2.Location = New System.Drawing.Point(86, 20)
        Me.ckbStomach2.Name = "ckbStomach2"
        Me.ckbStomach2.Size = New System.Drawing.Size(54, 16)
        Me.ckbStomach2.TabIndex = 1
        Me.ckbStomach2.Text = "通道2"
        Me.ckbStomach2.UseVisualStyleBackColor = True
        '
        'ckbStomach3
        '
        Me.ckbStomach3.AutoSize = True
        Me.ckbStomach3.Location = New System.Drawing.Point(156, 20)
        Me.ckbStomach3.Name = "ckbStomach3"
        Me.ckbStomach3.Size = New System.Drawing.Size(54, 16)
        Me.ckbStomach3.TabIndex = 2
        Me.ckbStomach3.Text = "通道3"
        Me.ckbStomach3.UseVisualStyleBackColor = True
        '
        'ckbStomach4
        '
        Me.ckbStomach4.AutoSize = True
        Me.ckbStomach4.Location = New System.Drawing.Point(226, 20)
        Me.ckbStomach4.Name = "ckbStomach4"
        Me.ckbStomach4.Size = New System.Drawing.Size(54, 16)
        Me.ckbStomach4.TabIndex = 3
        Me.ckbStomach4.Text = "通道4"
        Me.ckbStomach4.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(28, 128)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "胃窦通道："
        '
        'cmbWeidou
        '
        Me.cmbWeidou.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWeidou.FormattingEnabled = True
        Me.cmbWeidou.Items.AddRange(New Object() {"通道1", "通道2", "通道3", "通道4"})
        Me.cmbWeidou.Location = New System.Drawing.Point(98, 124)
        Me.cmbWeidou.Name = "cmbWeidou"
        Me.cmbWeidou.Size = New System.Drawing.Size(80, 20)
        Me.cmbWeidou.TabIndex = 3
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(156, 160)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "确 定"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(237, 160)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "取 消"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmSetChannel
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(324, 195)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.cmbWeidou)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grpStomach)
        Me.Controls.Add(Me.grpAnalyse)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetChannel"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "通道设置"
        Me.grpAnalyse.ResumeLayout(False)
        Me.grpAnalyse.PerformLayout()
        Me.grpStomach.ResumeLayout(False)
        Me.grpStomach.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpAnalyse As System.Windows.Forms.GroupBox
    Friend WithEvents ckbAnalyse1 As System.Windows.Forms.CheckBox
    Friend WithEvents ckbAnalyse2 As System.Windows.Forms.CheckBox
    Friend WithEvents ckbAnalyse3 As System.Windows.Forms.CheckBox
    Friend WithEvents ckbAnalyse4 As System.Windows.Forms.CheckBox
    Friend WithEvents grpStomach As System.Windows.Forms.GroupBox
    Friend WithEvents ckbStomach1 As System.Windows.Forms.CheckBox
    Friend WithEvents ckbStomach2 As System.Windows.Forms.CheckBox
    Friend WithEvents ckbStomach3 As System.Windows.Forms.CheckBox
    Friend WithEvents ckbStomach4 As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbWeidou As System.Windows.Forms.ComboBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSysSetup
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ckbChannel4 = New System.Windows.Forms.CheckBox()
        Me.ckbChannel3 = New System.Windows.Forms.CheckBox()
        Me.ckbChannel2 = New System.Windows.Forms.CheckBox()
        Me.ckbChannel1 = New System.Windows.Forms.CheckBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ckbChannel4)
        Me.GroupBox1.Controls.Add(Me.ckbChannel3)
        Me.GroupBox1.Controls.Add(Me.ckbChannel2)
        Me.GroupBox1.Controls.Add(Me.ckbChannel1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(260, 80)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "检测记录通道"
        '
        'ckbChannel1
        '
        Me.ckbChannel1.AutoSize = True
        Me.ckbChannel1.Location = New System.Drawing.Point(16, 22)
        Me.ckbChannel1.Name = "ckbChannel1"
        Me.ckbChannel1.Size = New System.Drawing.Size(54, 16)
        Me.ckbChannel1.TabIndex = 0
        Me.ckbChannel1.Text = "通道1"
        Me.ckbChannel1.UseVisualStyleBackColor = True
        '
        'ckbChannel2
        '
        Me.ckbChannel2.AutoSize = True
        Me.ckbChannel2.Location = New System.Drawing.Point(136, 22)
        Me.ckbChannel2.Name = "ckbChannel2"
        Me.ckbChannel2.Size = New System.Drawing.Size(54, 16)
        Me.ckbChannel2.TabIndex = 1
        Me.ckbChannel2.Text = "通道2"
        Me.ckbChannel2.UseVisualStyleBackColor = True
        '
        'ckbChannel3
        '
        Me.ckbChannel3.AutoSize = True
        Me.ckbChannel3.Location = New System.Drawing.Point(16, 50)
        Me.ckbChannel3.Name = "ckbChannel3"
        Me.ckbChannel3.Size = New System.Drawing.Size(54, 16)
        Me.ckbChannel3.TabIndex = 2
        Me.ckbChannel3.Text = "通道3"
        Me.ckbChannel3.UseVisualStyleBackColor = True
        '
        'ckbChannel4
        '
        Me.ckbChannel4.AutoSize = True
        Me.ckbChannel4.Location = New System.Drawing.Point(136, 50)
        Me.ckbChannel4.Name = "ckbChannel4"
        Me.ckbChannel4.Size = New System.Drawing.Size(54, 16)
        Me.ckbChannel4.TabIndex = 3
        Me.ckbChannel4.Text = "通道4"
        Me.ckbChannel4.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(116, 104)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "确 定"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(197, 104)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "取 消"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmSysSetup
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(284, 139)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSysSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "系统设置"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ckbChannel1 As System.Windows.Forms.CheckBox
    Friend WithEvents ckbChannel2 As System.Windows.Forms.CheckBox
    Friend WithEvents ckbChannel3 As System.Windows.Forms.CheckBox
    Friend WithEvents ckbChannel4 As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class

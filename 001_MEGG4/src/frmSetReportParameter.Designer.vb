<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetReportParameter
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.picSign = New System.Windows.Forms.PictureBox()
        Me.txtSign = New System.Windows.Forms.TextBox()
        Me.rdbPicSign = New System.Windows.Forms.RadioButton()
        Me.rdbTxtSign = New System.Windows.Forms.RadioButton()
        Me.ckbDoctorSign = New System.Windows.Forms.CheckBox()
        Me.grpPageSize = New System.Windows.Forms.GroupBox()
        Me.rdb16K = New System.Windows.Forms.RadioButton()
        Me.rdbB5 = New System.Windows.Forms.RadioButton()
        Me.rdbA4 = New System.Windows.Forms.RadioButton()
        Me.btnResult = New System.Windows.Forms.Button()
        Me.btnPatient = New System.Windows.Forms.Button()
        Me.chWaringInfo = New System.Windows.Forms.CheckBox()
        Me.cbRecommended = New System.Windows.Forms.CheckBox()
        Me.txtReportSubTitle = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.ckbNoRate = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.picSign, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPageSize.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(19, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "报告主标题："
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(106, 28)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(405, 23)
        Me.TextBox1.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button1.Location = New System.Drawing.Point(310, 336)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(112, 34)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "确 定"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ckbNoRate)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.grpPageSize)
        Me.GroupBox1.Controls.Add(Me.btnResult)
        Me.GroupBox1.Controls.Add(Me.btnPatient)
        Me.GroupBox1.Controls.Add(Me.chWaringInfo)
        Me.GroupBox1.Controls.Add(Me.cbRecommended)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.txtReportSubTitle)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(528, 318)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "报告设置"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.picSign)
        Me.GroupBox2.Controls.Add(Me.txtSign)
        Me.GroupBox2.Controls.Add(Me.rdbPicSign)
        Me.GroupBox2.Controls.Add(Me.rdbTxtSign)
        Me.GroupBox2.Controls.Add(Me.ckbDoctorSign)
        Me.GroupBox2.Font = New System.Drawing.Font("宋体", 10.5!)
        Me.GroupBox2.Location = New System.Drawing.Point(77, 140)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(200, 112)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "  医生签名"
        '
        'picSign
        '
        Me.picSign.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picSign.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSign.Location = New System.Drawing.Point(92, 56)
        Me.picSign.Name = "picSign"
        Me.picSign.Size = New System.Drawing.Size(100, 41)
        Me.picSign.TabIndex = 15
        Me.picSign.TabStop = False
        '
        'txtSign
        '
        Me.txtSign.Location = New System.Drawing.Point(92, 25)
        Me.txtSign.Name = "txtSign"
        Me.txtSign.Size = New System.Drawing.Size(100, 23)
        Me.txtSign.TabIndex = 14
        '
        'rdbPicSign
        '
        Me.rdbPicSign.AutoSize = True
        Me.rdbPicSign.Location = New System.Drawing.Point(6, 56)
        Me.rdbPicSign.Name = "rdbPicSign"
        Me.rdbPicSign.Size = New System.Drawing.Size(81, 18)
        Me.rdbPicSign.TabIndex = 13
        Me.rdbPicSign.TabStop = True
        Me.rdbPicSign.Text = "图片签名"
        Me.rdbPicSign.UseVisualStyleBackColor = True
        '
        'rdbTxtSign
        '
        Me.rdbTxtSign.AutoSize = True
        Me.rdbTxtSign.Location = New System.Drawing.Point(6, 28)
        Me.rdbTxtSign.Name = "rdbTxtSign"
        Me.rdbTxtSign.Size = New System.Drawing.Size(81, 18)
        Me.rdbTxtSign.TabIndex = 12
        Me.rdbTxtSign.TabStop = True
        Me.rdbTxtSign.Text = "文字签名"
        Me.rdbTxtSign.UseVisualStyleBackColor = True
        '
        'ckbDoctorSign
        '
        Me.ckbDoctorSign.AutoSize = True
        Me.ckbDoctorSign.Location = New System.Drawing.Point(3, 1)
        Me.ckbDoctorSign.Name = "ckbDoctorSign"
        Me.ckbDoctorSign.Size = New System.Drawing.Size(15, 14)
        Me.ckbDoctorSign.TabIndex = 11
        Me.ckbDoctorSign.UseVisualStyleBackColor = True
        '
        'grpPageSize
        '
        Me.grpPageSize.Controls.Add(Me.rdb16K)
        Me.grpPageSize.Controls.Add(Me.rdbB5)
        Me.grpPageSize.Controls.Add(Me.rdbA4)
        Me.grpPageSize.Location = New System.Drawing.Point(22, 258)
        Me.grpPageSize.Name = "grpPageSize"
        Me.grpPageSize.Size = New System.Drawing.Size(489, 51)
        Me.grpPageSize.TabIndex = 9
        Me.grpPageSize.TabStop = False
        Me.grpPageSize.Text = "纸张大小"
        '
        'rdb16K
        '
        Me.rdb16K.AutoSize = True
        Me.rdb16K.Location = New System.Drawing.Point(147, 24)
        Me.rdb16K.Name = "rdb16K"
        Me.rdb16K.Size = New System.Drawing.Size(41, 16)
        Me.rdb16K.TabIndex = 12
        Me.rdb16K.TabStop = True
        Me.rdb16K.Text = "16K"
        Me.rdb16K.UseVisualStyleBackColor = True
        '
        'rdbB5
        '
        Me.rdbB5.AutoSize = True
        Me.rdbB5.Location = New System.Drawing.Point(84, 24)
        Me.rdbB5.Name = "rdbB5"
        Me.rdbB5.Size = New System.Drawing.Size(35, 16)
        Me.rdbB5.TabIndex = 11
        Me.rdbB5.TabStop = True
        Me.rdbB5.Text = "B5"
        Me.rdbB5.UseVisualStyleBackColor = True
        '
        'rdbA4
        '
        Me.rdbA4.AutoSize = True
        Me.rdbA4.Location = New System.Drawing.Point(17, 24)
        Me.rdbA4.Name = "rdbA4"
        Me.rdbA4.Size = New System.Drawing.Size(35, 16)
        Me.rdbA4.TabIndex = 10
        Me.rdbA4.TabStop = True
        Me.rdbA4.Text = "A4"
        Me.rdbA4.UseVisualStyleBackColor = True
        '
        'btnResult
        '
        Me.btnResult.Location = New System.Drawing.Point(406, 111)
        Me.btnResult.Name = "btnResult"
        Me.btnResult.Size = New System.Drawing.Size(85, 23)
        Me.btnResult.TabIndex = 7
        Me.btnResult.Text = "诊断结果模板"
        Me.btnResult.UseVisualStyleBackColor = True
        '
        'btnPatient
        '
        Me.btnPatient.Location = New System.Drawing.Point(312, 111)
        Me.btnPatient.Name = "btnPatient"
        Me.btnPatient.Size = New System.Drawing.Size(88, 23)
        Me.btnPatient.TabIndex = 6
        Me.btnPatient.Text = "患者信息设置"
        Me.btnPatient.UseVisualStyleBackColor = True
        '
        'chWaringInfo
        '
        Me.chWaringInfo.AutoSize = True
        Me.chWaringInfo.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.chWaringInfo.Location = New System.Drawing.Point(80, 116)
        Me.chWaringInfo.Name = "chWaringInfo"
        Me.chWaringInfo.Size = New System.Drawing.Size(110, 18)
        Me.chWaringInfo.TabIndex = 5
        Me.chWaringInfo.Text = "报告提醒信息"
        Me.chWaringInfo.UseVisualStyleBackColor = True
        '
        'cbRecommended
        '
        Me.cbRecommended.AutoSize = True
        Me.cbRecommended.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cbRecommended.Location = New System.Drawing.Point(80, 94)
        Me.cbRecommended.Name = "cbRecommended"
        Me.cbRecommended.Size = New System.Drawing.Size(82, 18)
        Me.cbRecommended.TabIndex = 4
        Me.cbRecommended.Text = "医生建议"
        Me.cbRecommended.UseVisualStyleBackColor = True
        '
        'txtReportSubTitle
        '
        Me.txtReportSubTitle.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtReportSubTitle.Location = New System.Drawing.Point(106, 65)
        Me.txtReportSubTitle.Name = "txtReportSubTitle"
        Me.txtReportSubTitle.Size = New System.Drawing.Size(405, 23)
        Me.txtReportSubTitle.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(19, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 14)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "报告副标题："
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button2.Location = New System.Drawing.Point(428, 336)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(112, 34)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "取 消"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button3.Location = New System.Drawing.Point(10, 336)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(112, 34)
        Me.Button3.TabIndex = 5
        Me.Button3.Text = "默认值"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'ckbNoRate
        '
        Me.ckbNoRate.AutoSize = True
        Me.ckbNoRate.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ckbNoRate.Location = New System.Drawing.Point(190, 116)
        Me.ckbNoRate.Name = "ckbNoRate"
        Me.ckbNoRate.Size = New System.Drawing.Size(96, 18)
        Me.ckbNoRate.TabIndex = 11
        Me.ckbNoRate.Text = "无节律比例"
        Me.ckbNoRate.UseVisualStyleBackColor = True
        '
        'frmSetReportParameter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(552, 382)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetReportParameter"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "设置报告参数"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.picSign, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPageSize.ResumeLayout(False)
        Me.grpPageSize.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chWaringInfo As System.Windows.Forms.CheckBox
    Friend WithEvents cbRecommended As System.Windows.Forms.CheckBox
    Friend WithEvents txtReportSubTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents btnResult As System.Windows.Forms.Button
    Friend WithEvents btnPatient As System.Windows.Forms.Button
    Friend WithEvents grpPageSize As System.Windows.Forms.GroupBox
    Friend WithEvents rdbA4 As System.Windows.Forms.RadioButton
    Friend WithEvents rdb16K As System.Windows.Forms.RadioButton
    Friend WithEvents rdbB5 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ckbDoctorSign As System.Windows.Forms.CheckBox
    Friend WithEvents rdbPicSign As System.Windows.Forms.RadioButton
    Friend WithEvents rdbTxtSign As System.Windows.Forms.RadioButton
    Friend WithEvents txtSign As System.Windows.Forms.TextBox
    Friend WithEvents picSign As System.Windows.Forms.PictureBox
    Friend WithEvents ckbNoRate As System.Windows.Forms.CheckBox
End Class

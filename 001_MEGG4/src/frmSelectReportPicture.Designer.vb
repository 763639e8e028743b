<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectReportPicture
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
        Me.ckbPic1 = New System.Windows.Forms.CheckBox()
        Me.pic1 = New System.Windows.Forms.PictureBox()
        Me.ckbPic2 = New System.Windows.Forms.CheckBox()
        Me.pic2 = New System.Windows.Forms.PictureBox()
        Me.ckbPic3 = New System.Windows.Forms.CheckBox()
        Me.pic3 = New System.Windows.Forms.PictureBox()
        Me.ckbPic4 = New System.Windows.Forms.CheckBox()
        Me.pic4 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        CType(Me.pic1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ckbPic1
        '
        Me.ckbPic1.AutoSize = True
        Me.ckbPic1.Location = New System.Drawing.Point(12, 12)
        Me.ckbPic1.Name = "ckbPic1"
        Me.ckbPic1.Size = New System.Drawing.Size(54, 16)
        Me.ckbPic1.TabIndex = 0
        Me.ckbPic1.Text = "通道1"
        Me.ckbPic1.UseVisualStyleBackColor = True
        '
        'pic1
        '
        Me.pic1.BackColor = System.Drawing.Color.White
        Me.pic1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic1.Location = New System.Drawing.Point(12, 32)
        Me.pic1.Name = "pic1"
        Me.pic1.Size = New System.Drawing.Size(320, 240)
        Me.pic1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pic1.TabIndex = 8
        Me.pic1.TabStop = False
        '
        'ckbPic2
        '
        Me.ckbPic2.AutoSize = True
        Me.ckbPic2.Location = New System.Drawing.Point(344, 12)
        Me.ckbPic2.Name = "ckbPic2"
        Me.ckbPic2.Size = New System.Drawing.Size(54, 16)
        Me.ckbPic2.TabIndex = 1
        Me.ckbPic2.Text = "通道2"
        Me.ckbPic2.UseVisualStyleBackColor = True
        '
        'pic2
        '
        Me.pic2.BackColor = System.Drawing.Color.White
        Me.pic2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic2.Location = New System.Drawing.Point(344, 32)
        Me.pic2.Name = "pic2"
        Me.pic2.Size = New System.Drawing.Size(320, 240)
        Me.pic2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pic2.TabIndex = 9
        Me.pic2.TabStop = False
        '
        'ckbPic3
        '
        Me.ckbPic3.AutoSize = True
        Me.ckbPic3.Location = New System.Drawing.Point(12, 282)
        Me.ckbPic3.Name = "ckbPic3"
        Me.ckbPic3.Size = New System.Drawing.Size(54, 16)
        Me.ckbPic3.TabIndex = 2
        Me.ckbPic3.Text = "通道3"
        Me.ckbPic3.UseVisualStyleBackColor = True
        '
        'pic3
        '
        Me.pic3.BackColor = System.Drawing.Color.White
        Me.pic3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic3.Location = New System.Drawing.Point(12, 302)
        Me.pic3.Name = "pic3"
        Me.pic3.Size = New System.Drawing.Size(320, 240)
        Me.pic3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pic3.TabIndex = 10
        Me.pic3.TabStop = False
        '
        'ckbPic4
        '
        Me.ckbPic4.AutoSize = True
        Me.ckbPic4.Location = New System.Drawing.Point(344, 282)
        Me.ckbPic4.Name = "ckbPic4"
        Me.ckbPic4.Size = New System.Drawing.Size(54, 16)
        Me.ckbPic4.TabIndex = 3
        Me.ckbPic4.Text = "通道4"
        Me.ckbPic4.UseVisualStyleBackColor = True
        '
        'pic4
        '
        Me.pic4.BackColor = System.Drawing.Color.White
        Me.pic4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic4.Location = New System.Drawing.Point(344, 302)
        Me.pic4.Name = "pic4"
        Me.pic4.Size = New System.Drawing.Size(320, 240)
        Me.pic4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pic4.TabIndex = 11
        Me.pic4.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 558)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(144, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "报告最多选择两幅分析图。"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(508, 552)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "确 定"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(589, 552)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "取 消"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmSelectReportPicture
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(676, 587)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pic4)
        Me.Controls.Add(Me.ckbPic4)
        Me.Controls.Add(Me.pic3)
        Me.Controls.Add(Me.ckbPic3)
        Me.Controls.Add(Me.pic2)
        Me.Controls.Add(Me.ckbPic2)
        Me.Controls.Add(Me.pic1)
        Me.Controls.Add(Me.ckbPic1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelectReportPicture"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "选择报告图片"
        CType(Me.pic4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ckbPic1 As System.Windows.Forms.CheckBox
    Friend WithEvents pic1 As System.Windows.Forms.PictureBox
    Friend WithEvents ckbPic2 As System.Windows.Forms.CheckBox
    Friend WithEvents pic2 As System.Windows.Forms.PictureBox
    Friend WithEvents ckbPic3 As System.Windows.Forms.CheckBox
    Friend WithEvents pic3 As System.Windows.Forms.PictureBox
    Friend WithEvents ckbPic4 As System.Windows.Forms.CheckBox
    Friend WithEvents pic4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class

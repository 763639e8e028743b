<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExamineConclusion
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.tbP_Name = New System.Windows.Forms.TextBox
        Me.tbDoctor_Name = New System.Windows.Forms.TextBox
        Me.tbP_ID = New System.Windows.Forms.TextBox
        Me.tbOption_ID = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.tbOption_Date = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Update = New System.Windows.Forms.Button
        Me.Save = New System.Windows.Forms.Button
        Me.rtbDoctor_advice = New System.Windows.Forms.RichTextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.rtbDiagnose_result = New System.Windows.Forms.RichTextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(877, 191)
        Me.Panel1.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.tbP_Name)
        Me.GroupBox1.Controls.Add(Me.tbDoctor_Name)
        Me.GroupBox1.Controls.Add(Me.tbP_ID)
        Me.GroupBox1.Controls.Add(Me.tbOption_ID)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.tbOption_Date)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(877, 191)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "病人信息"
        '
        'tbP_Name
        '
        Me.tbP_Name.Location = New System.Drawing.Point(156, 88)
        Me.tbP_Name.Margin = New System.Windows.Forms.Padding(4)
        Me.tbP_Name.Name = "tbP_Name"
        Me.tbP_Name.ReadOnly = True
        Me.tbP_Name.Size = New System.Drawing.Size(132, 26)
        Me.tbP_Name.TabIndex = 25
        '
        'tbDoctor_Name
        '
        Me.tbDoctor_Name.Location = New System.Drawing.Point(446, 36)
        Me.tbDoctor_Name.Margin = New System.Windows.Forms.Padding(4)
        Me.tbDoctor_Name.Name = "tbDoctor_Name"
        Me.tbDoctor_Name.ReadOnly = True
        Me.tbDoctor_Name.Size = New System.Drawing.Size(132, 26)
        Me.tbDoctor_Name.TabIndex = 26
        '
        'tbP_ID
        '
        Me.tbP_ID.Location = New System.Drawing.Point(156, 33)
        Me.tbP_ID.Margin = New System.Windows.Forms.Padding(4)
        Me.tbP_ID.Name = "tbP_ID"
        Me.tbP_ID.ReadOnly = True
        Me.tbP_ID.Size = New System.Drawing.Size(132, 26)
        Me.tbP_ID.TabIndex = 24
        '
        'tbOption_ID
        '
        Me.tbOption_ID.Location = New System.Drawing.Point(156, 141)
        Me.tbOption_ID.Margin = New System.Windows.Forms.Padding(4)
        Me.tbOption_ID.Name = "tbOption_ID"
        Me.tbOption_ID.ReadOnly = True
        Me.tbOption_ID.Size = New System.Drawing.Size(132, 26)
        Me.tbOption_ID.TabIndex = 23
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(350, 39)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 16)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "医生姓名："
        '
        'tbOption_Date
        '
        Me.tbOption_Date.Location = New System.Drawing.Point(446, 82)
        Me.tbOption_Date.Margin = New System.Windows.Forms.Padding(4)
        Me.tbOption_Date.Name = "tbOption_Date"
        Me.tbOption_Date.ReadOnly = True
        Me.tbOption_Date.Size = New System.Drawing.Size(132, 26)
        Me.tbOption_Date.TabIndex = 27
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(60, 92)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 16)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "病人姓名："
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(350, 87)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 16)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "诊断日期："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(62, 37)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 16)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "病人编号："
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(62, 145)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "操作编号："
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Button4)
        Me.Panel2.Controls.Add(Me.Button3)
        Me.Panel2.Controls.Add(Me.Update)
        Me.Panel2.Controls.Add(Me.Save)
        Me.Panel2.Controls.Add(Me.rtbDoctor_advice)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.rtbDiagnose_result)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 191)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(877, 568)
        Me.Panel2.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(4, 428)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 16)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "医生建议："
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button4.Location = New System.Drawing.Point(560, 526)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(104, 34)
        Me.Button4.TabIndex = 23
        Me.Button4.Text = "退出"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button3.Location = New System.Drawing.Point(397, 526)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(104, 34)
        Me.Button3.TabIndex = 22
        Me.Button3.Text = "打印"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Update
        '
        Me.Update.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Update.Location = New System.Drawing.Point(241, 526)
        Me.Update.Name = "Update"
        Me.Update.Size = New System.Drawing.Size(104, 34)
        Me.Update.TabIndex = 21
        Me.Update.Text = "确定"
        Me.Update.UseVisualStyleBackColor = True
        '
        'Save
        '
        Me.Save.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Save.Location = New System.Drawing.Point(84, 526)
        Me.Save.Name = "Save"
        Me.Save.Size = New System.Drawing.Size(104, 34)
        Me.Save.TabIndex = 20
        Me.Save.Text = "保存"
        Me.Save.UseVisualStyleBackColor = True
        Me.Save.Visible = False
        '
        'rtbDoctor_advice
        '
        Me.rtbDoctor_advice.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.rtbDoctor_advice.Location = New System.Drawing.Point(13, 448)
        Me.rtbDoctor_advice.Margin = New System.Windows.Forms.Padding(4)
        Me.rtbDoctor_advice.MaxLength = 50
        Me.rtbDoctor_advice.Name = "rtbDoctor_advice"
        Me.rtbDoctor_advice.Size = New System.Drawing.Size(851, 72)
        Me.rtbDoctor_advice.TabIndex = 12
        Me.rtbDoctor_advice.Text = ""
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.Location = New System.Drawing.Point(4, 14)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 16)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "诊断结果："
        '
        'rtbDiagnose_result
        '
        Me.rtbDiagnose_result.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.rtbDiagnose_result.Location = New System.Drawing.Point(13, 34)
        Me.rtbDiagnose_result.Margin = New System.Windows.Forms.Padding(4)
        Me.rtbDiagnose_result.Name = "rtbDiagnose_result"
        Me.rtbDiagnose_result.Size = New System.Drawing.Size(851, 381)
        Me.rtbDiagnose_result.TabIndex = 10
        Me.rtbDiagnose_result.Text = ""
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DimGray
        Me.Label6.Location = New System.Drawing.Point(75, 430)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(105, 14)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "（限50字以内）"
        '
        'frmExamineConclusion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(877, 759)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExamineConclusion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "检查结论"
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents tbP_Name As System.Windows.Forms.TextBox
    Friend WithEvents tbDoctor_Name As System.Windows.Forms.TextBox
    Friend WithEvents tbP_ID As System.Windows.Forms.TextBox
    Friend WithEvents tbOption_ID As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tbOption_Date As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents rtbDiagnose_result As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbDoctor_advice As System.Windows.Forms.RichTextBox
    Friend WithEvents Update As System.Windows.Forms.Button
    Friend WithEvents Save As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class

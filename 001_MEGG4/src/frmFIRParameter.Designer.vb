<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFIRParameter
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtEndTime = New System.Windows.Forms.TextBox
        Me.txtStartTime = New System.Windows.Forms.TextBox
        Me.Ch6 = New System.Windows.Forms.CheckBox
        Me.Ch5 = New System.Windows.Forms.CheckBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Ch4 = New System.Windows.Forms.CheckBox
        Me.Ch3 = New System.Windows.Forms.CheckBox
        Me.Ch2 = New System.Windows.Forms.CheckBox
        Me.Ch1 = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.RbtnBlackman = New System.Windows.Forms.RadioButton
        Me.RbtnHamming = New System.Windows.Forms.RadioButton
        Me.RbtnHanning = New System.Windows.Forms.RadioButton
        Me.BbtnBartlett = New System.Windows.Forms.RadioButton
        Me.Rbtnboxcar = New System.Windows.Forms.RadioButton
        Me.txtWh = New System.Windows.Forms.TextBox
        Me.txtWl = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtFirOrder = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.RbtnBS = New System.Windows.Forms.RadioButton
        Me.RbtnBP = New System.Windows.Forms.RadioButton
        Me.RbtnBH = New System.Windows.Forms.RadioButton
        Me.RbtnBL = New System.Windows.Forms.RadioButton
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.FIR_PSD = New System.Windows.Forms.CheckBox
        Me.txtAverageMin = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtEndTime)
        Me.GroupBox1.Controls.Add(Me.txtStartTime)
        Me.GroupBox1.Controls.Add(Me.Ch6)
        Me.GroupBox1.Controls.Add(Me.Ch5)
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(470, 252)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(451, 172)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "信号参数"
        Me.GroupBox1.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(328, 126)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(25, 16)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "分"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(324, 69)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(25, 16)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "分"
        '
        'txtEndTime
        '
        Me.txtEndTime.Location = New System.Drawing.Point(241, 123)
        Me.txtEndTime.Name = "txtEndTime"
        Me.txtEndTime.Size = New System.Drawing.Size(75, 26)
        Me.txtEndTime.TabIndex = 5
        '
        'txtStartTime
        '
        Me.txtStartTime.Location = New System.Drawing.Point(241, 65)
        Me.txtStartTime.Name = "txtStartTime"
        Me.txtStartTime.Size = New System.Drawing.Size(75, 26)
        Me.txtStartTime.TabIndex = 4
        '
        'Ch6
        '
        Me.Ch6.AutoSize = True
        Me.Ch6.Location = New System.Drawing.Point(241, 97)
        Me.Ch6.Name = "Ch6"
        Me.Ch6.Size = New System.Drawing.Size(129, 20)
        Me.Ch6.TabIndex = 3
        Me.Ch6.Text = "餐后采集时间"
        Me.Ch6.UseVisualStyleBackColor = True
        '
        'Ch5
        '
        Me.Ch5.AutoSize = True
        Me.Ch5.Checked = True
        Me.Ch5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Ch5.Location = New System.Drawing.Point(241, 40)
        Me.Ch5.Name = "Ch5"
        Me.Ch5.Size = New System.Drawing.Size(129, 20)
        Me.Ch5.TabIndex = 2
        Me.Ch5.Text = "餐前采集时间"
        Me.Ch5.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Ch4)
        Me.GroupBox5.Controls.Add(Me.Ch3)
        Me.GroupBox5.Controls.Add(Me.Ch2)
        Me.GroupBox5.Controls.Add(Me.Ch1)
        Me.GroupBox5.ForeColor = System.Drawing.Color.Black
        Me.GroupBox5.Location = New System.Drawing.Point(8, 23)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(206, 142)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "通道"
        '
        'Ch4
        '
        Me.Ch4.AutoSize = True
        Me.Ch4.Location = New System.Drawing.Point(19, 114)
        Me.Ch4.Name = "Ch4"
        Me.Ch4.Size = New System.Drawing.Size(70, 20)
        Me.Ch4.TabIndex = 3
        Me.Ch4.Text = "通道4"
        Me.Ch4.UseVisualStyleBackColor = True
        '
        'Ch3
        '
        Me.Ch3.AutoSize = True
        Me.Ch3.Location = New System.Drawing.Point(19, 88)
        Me.Ch3.Name = "Ch3"
        Me.Ch3.Size = New System.Drawing.Size(70, 20)
        Me.Ch3.TabIndex = 2
        Me.Ch3.Text = "通道3"
        Me.Ch3.UseVisualStyleBackColor = True
        '
        'Ch2
        '
        Me.Ch2.AutoSize = True
        Me.Ch2.Location = New System.Drawing.Point(19, 62)
        Me.Ch2.Name = "Ch2"
        Me.Ch2.Size = New System.Drawing.Size(70, 20)
        Me.Ch2.TabIndex = 1
        Me.Ch2.Text = "通道2"
        Me.Ch2.UseVisualStyleBackColor = True
        '
        'Ch1
        '
        Me.Ch1.AutoSize = True
        Me.Ch1.Location = New System.Drawing.Point(19, 36)
        Me.Ch1.Name = "Ch1"
        Me.Ch1.Size = New System.Drawing.Size(70, 20)
        Me.Ch1.TabIndex = 0
        Me.Ch1.Text = "通道1"
        Me.Ch1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.txtWh)
        Me.GroupBox2.Controls.Add(Me.txtWl)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.txtFirOrder)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Black
        Me.GroupBox2.Location = New System.Drawing.Point(13, 27)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(451, 202)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "滤波器参数"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.RbtnBlackman)
        Me.GroupBox4.Controls.Add(Me.RbtnHamming)
        Me.GroupBox4.Controls.Add(Me.RbtnHanning)
        Me.GroupBox4.Controls.Add(Me.BbtnBartlett)
        Me.GroupBox4.Controls.Add(Me.Rbtnboxcar)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Black
        Me.GroupBox4.Location = New System.Drawing.Point(331, 23)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(110, 166)
        Me.GroupBox4.TabIndex = 11
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "窗口函数"
        '
        'RbtnBlackman
        '
        Me.RbtnBlackman.AutoSize = True
        Me.RbtnBlackman.Location = New System.Drawing.Point(6, 126)
        Me.RbtnBlackman.Name = "RbtnBlackman"
        Me.RbtnBlackman.Size = New System.Drawing.Size(98, 20)
        Me.RbtnBlackman.TabIndex = 4
        Me.RbtnBlackman.TabStop = True
        Me.RbtnBlackman.Text = "Blackman"
        Me.RbtnBlackman.UseVisualStyleBackColor = True
        '
        'RbtnHamming
        '
        Me.RbtnHamming.AutoSize = True
        Me.RbtnHamming.Location = New System.Drawing.Point(6, 100)
        Me.RbtnHamming.Name = "RbtnHamming"
        Me.RbtnHamming.Size = New System.Drawing.Size(89, 20)
        Me.RbtnHamming.TabIndex = 3
        Me.RbtnHamming.TabStop = True
        Me.RbtnHamming.Text = "Hamming"
        Me.RbtnHamming.UseVisualStyleBackColor = True
        '
        'RbtnHanning
        '
        Me.RbtnHanning.AutoSize = True
        Me.RbtnHanning.Location = New System.Drawing.Point(6, 75)
        Me.RbtnHanning.Name = "RbtnHanning"
        Me.RbtnHanning.Size = New System.Drawing.Size(89, 20)
        Me.RbtnHanning.TabIndex = 2
        Me.RbtnHanning.TabStop = True
        Me.RbtnHanning.Text = "Hanning"
        Me.RbtnHanning.UseVisualStyleBackColor = True
        '
        'BbtnBartlett
        '
        Me.BbtnBartlett.AutoSize = True
        Me.BbtnBartlett.Location = New System.Drawing.Point(6, 51)
        Me.BbtnBartlett.Name = "BbtnBartlett"
        Me.BbtnBartlett.Size = New System.Drawing.Size(98, 20)
        Me.BbtnBartlett.TabIndex = 1
        Me.BbtnBartlett.TabStop = True
        Me.BbtnBartlett.Text = "Bartlett"
        Me.BbtnBartlett.UseVisualStyleBackColor = True
        '
        'Rbtnboxcar
        '
        Me.Rbtnboxcar.AutoSize = True
        Me.Rbtnboxcar.Location = New System.Drawing.Point(6, 25)
        Me.Rbtnboxcar.Name = "Rbtnboxcar"
        Me.Rbtnboxcar.Size = New System.Drawing.Size(80, 20)
        Me.Rbtnboxcar.TabIndex = 0
        Me.Rbtnboxcar.TabStop = True
        Me.Rbtnboxcar.Text = "Boxcar"
        Me.Rbtnboxcar.UseVisualStyleBackColor = True
        '
        'txtWh
        '
        Me.txtWh.Location = New System.Drawing.Point(190, 152)
        Me.txtWh.Name = "txtWh"
        Me.txtWh.Size = New System.Drawing.Size(88, 26)
        Me.txtWh.TabIndex = 10
        '
        'txtWl
        '
        Me.txtWl.Location = New System.Drawing.Point(190, 118)
        Me.txtWl.Name = "txtWl"
        Me.txtWl.Size = New System.Drawing.Size(88, 26)
        Me.txtWl.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(161, 155)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(26, 16)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Wh"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(161, 121)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(26, 16)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Wl"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(189, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 16)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "截止频率"
        '
        'txtFirOrder
        '
        Me.txtFirOrder.Location = New System.Drawing.Point(190, 42)
        Me.txtFirOrder.Name = "txtFirOrder"
        Me.txtFirOrder.Size = New System.Drawing.Size(88, 26)
        Me.txtFirOrder.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(187, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "阶数"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RbtnBS)
        Me.GroupBox3.Controls.Add(Me.RbtnBP)
        Me.GroupBox3.Controls.Add(Me.RbtnBH)
        Me.GroupBox3.Controls.Add(Me.RbtnBL)
        Me.GroupBox3.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Black
        Me.GroupBox3.Location = New System.Drawing.Point(8, 23)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Size = New System.Drawing.Size(99, 166)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "类型"
        '
        'RbtnBS
        '
        Me.RbtnBS.AutoSize = True
        Me.RbtnBS.Location = New System.Drawing.Point(19, 128)
        Me.RbtnBS.Name = "RbtnBS"
        Me.RbtnBS.Size = New System.Drawing.Size(60, 20)
        Me.RbtnBS.TabIndex = 3
        Me.RbtnBS.TabStop = True
        Me.RbtnBS.Text = "带阻"
        Me.RbtnBS.UseVisualStyleBackColor = True
        '
        'RbtnBP
        '
        Me.RbtnBP.AutoSize = True
        Me.RbtnBP.Location = New System.Drawing.Point(19, 94)
        Me.RbtnBP.Name = "RbtnBP"
        Me.RbtnBP.Size = New System.Drawing.Size(60, 20)
        Me.RbtnBP.TabIndex = 2
        Me.RbtnBP.TabStop = True
        Me.RbtnBP.Text = "带通"
        Me.RbtnBP.UseVisualStyleBackColor = True
        '
        'RbtnBH
        '
        Me.RbtnBH.AutoSize = True
        Me.RbtnBH.Location = New System.Drawing.Point(19, 60)
        Me.RbtnBH.Name = "RbtnBH"
        Me.RbtnBH.Size = New System.Drawing.Size(60, 20)
        Me.RbtnBH.TabIndex = 1
        Me.RbtnBH.TabStop = True
        Me.RbtnBH.Text = "高通"
        Me.RbtnBH.UseVisualStyleBackColor = True
        '
        'RbtnBL
        '
        Me.RbtnBL.AutoSize = True
        Me.RbtnBL.Location = New System.Drawing.Point(19, 26)
        Me.RbtnBL.Name = "RbtnBL"
        Me.RbtnBL.Size = New System.Drawing.Size(60, 20)
        Me.RbtnBL.TabIndex = 0
        Me.RbtnBL.TabStop = True
        Me.RbtnBL.Text = "低通"
        Me.RbtnBL.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(111, 411)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(100, 40)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "确定"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(254, 411)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(100, 40)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "取消"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label2)
        Me.GroupBox6.Controls.Add(Me.txtAverageMin)
        Me.GroupBox6.Controls.Add(Me.FIR_PSD)
        Me.GroupBox6.Location = New System.Drawing.Point(13, 252)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(443, 142)
        Me.GroupBox6.TabIndex = 4
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "分析参数设置"
        '
        'FIR_PSD
        '
        Me.FIR_PSD.AutoSize = True
        Me.FIR_PSD.Location = New System.Drawing.Point(27, 40)
        Me.FIR_PSD.Name = "FIR_PSD"
        Me.FIR_PSD.Size = New System.Drawing.Size(180, 20)
        Me.FIR_PSD.TabIndex = 0
        Me.FIR_PSD.Text = "滤波后分析实时主频"
        Me.FIR_PSD.UseVisualStyleBackColor = True
        '
        'txtAverageMin
        '
        Me.txtAverageMin.Location = New System.Drawing.Point(202, 69)
        Me.txtAverageMin.Name = "txtAverageMin"
        Me.txtAverageMin.Size = New System.Drawing.Size(88, 26)
        Me.txtAverageMin.TabIndex = 12
        Me.txtAverageMin.Text = "30"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(171, 16)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "最小绝对平均值(μV)"
        '
        'frmFIRParameter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 461)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFIRParameter"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "信号参数设置"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtWh As System.Windows.Forms.TextBox
    Friend WithEvents txtWl As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtFirOrder As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RbtnBS As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnBP As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnBH As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnBL As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents RbtnBlackman As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnHamming As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnHanning As System.Windows.Forms.RadioButton
    Friend WithEvents BbtnBartlett As System.Windows.Forms.RadioButton
    Friend WithEvents Rbtnboxcar As System.Windows.Forms.RadioButton
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Ch4 As System.Windows.Forms.CheckBox
    Friend WithEvents Ch3 As System.Windows.Forms.CheckBox
    Friend WithEvents Ch2 As System.Windows.Forms.CheckBox
    Friend WithEvents Ch1 As System.Windows.Forms.CheckBox
    Friend WithEvents txtEndTime As System.Windows.Forms.TextBox
    Friend WithEvents txtStartTime As System.Windows.Forms.TextBox
    Friend WithEvents Ch6 As System.Windows.Forms.CheckBox
    Friend WithEvents Ch5 As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents FIR_PSD As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtAverageMin As System.Windows.Forms.TextBox
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetMainFre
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
        Me.grpType = New System.Windows.Forms.GroupBox()
        Me.rdbStomach = New System.Windows.Forms.RadioButton()
        Me.rdbIntestine = New System.Windows.Forms.RadioButton()
        Me.rdbBoth = New System.Windows.Forms.RadioButton()
        Me.grpSubject = New System.Windows.Forms.GroupBox()
        Me.rdbHuman = New System.Windows.Forms.RadioButton()
        Me.rdbAnimal = New System.Windows.Forms.RadioButton()
        Me.grpRange = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.numStomachLow = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.numStomachHigh = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.numIntestineLow = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.numIntestineHigh = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.numWavePercent = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.grpTime = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.numBeforeEat = New System.Windows.Forms.NumericUpDown()
        Me.ckbAfterEat = New System.Windows.Forms.CheckBox()
        Me.numAfterEat = New System.Windows.Forms.NumericUpDown()
        Me.ckbDispFrePic = New System.Windows.Forms.CheckBox()
        Me.ckbCheckChannelDown = New System.Windows.Forms.CheckBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        CType(Me.numStomachLow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numStomachHigh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numIntestineLow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numIntestineHigh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numWavePercent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numBeforeEat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numAfterEat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpType.SuspendLayout()
        Me.grpSubject.SuspendLayout()
        Me.grpRange.SuspendLayout()
        Me.grpTime.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpType
        '
        Me.grpType.Controls.Add(Me.rdbBoth)
        Me.grpType.Controls.Add(Me.rdbIntestine)
        Me.grpType.Controls.Add(Me.rdbStomach)
        Me.grpType.Location = New System.Drawing.Point(12, 12)
        Me.grpType.Name = "grpType"
        Me.grpType.Size = New System.Drawing.Size(300, 48)
        Me.grpType.TabIndex = 0
        Me.grpType.TabStop = False
        Me.grpType.Text = "信号类型"
        '
        'rdbStomach
        '
        Me.rdbStomach.AutoSize = True
        Me.rdbStomach.Location = New System.Drawing.Point(16, 20)
        Me.rdbStomach.Name = "rdbStomach"
        Me.rdbStomach.Size = New System.Drawing.Size(47, 16)
        Me.rdbStomach.TabStop = True
        Me.rdbStomach.TabIndex = 0
        Me.rdbStomach.Text = "胃电"
        Me.rdbStomach.UseVisualStyleBackColor = True
        '
        'rdbIntestine
        '
        Me.rdbIntestine.AutoSize = True
        Me.rdbIntestine.Location = New System.Drawing.Point(90, 20)
        Me.rdbIntestine.Name = "rdbIntestine"
        Me.rdbIntestine.Size = New System.Drawing.Size(47, 16)
        Me.rdbIntestine.TabStop = True
        Me.rdbIntestine.TabIndex = 1
        Me.rdbIntestine.Text = "肠电"
        Me.rdbIntestine.UseVisualStyleBackColor = True
        '
        'rdbBoth
        '
        Me.rdbBoth.AutoSize = True
        Me.rdbBoth.Location = New System.Drawing.Point(164, 20)
        Me.rdbBoth.Name = "rdbBoth"
        Me.rdbBoth.Size = New System.Drawing.Size(77, 16)
        Me.rdbBoth.TabStop = True
        Me.rdbBoth.TabIndex = 2
        Me.rdbBoth.Text = "胃电+肠电"
        Me.rdbBoth.UseVisualStyleBackColor = True
        '
        'grpSubject
        '
        Me.grpSubject.Controls.Add(Me.rdbAnimal)
        Me.grpSubject.Controls.Add(Me.rdbHuman)
        Me.grpSubject.Location = New System.Drawing.Point(12, 66)
        Me.grpSubject.Name = "grpSubject"
        Me.grpSubject.Size = New System.Drawing.Size(300, 48)
        Me.grpSubject.TabIndex = 1
        Me.grpSubject.TabStop = False
        Me.grpSubject.Text = "检测对象"
        '
        'rdbHuman
        '
        Me.rdbHuman.AutoSize = True
        Me.rdbHuman.Location = New System.Drawing.Point(16, 20)
        Me.rdbHuman.Name = "rdbHuman"
        Me.rdbHuman.Size = New System.Drawing.Size(35, 16)
        Me.rdbHuman.TabStop = True
        Me.rdbHuman.TabIndex = 0
        Me.rdbHuman.Text = "人"
        Me.rdbHuman.UseVisualStyleBackColor = True
        '
        'rdbAnimal
        '
        Me.rdbAnimal.AutoSize = True
        Me.rdbAnimal.Location = New System.Drawing.Point(90, 20)
        Me.rdbAnimal.Name = "rdbAnimal"
        Me.rdbAnimal.Size = New System.Drawing.Size(47, 16)
        Me.rdbAnimal.TabStop = True
        Me.rdbAnimal.TabIndex = 1
        Me.rdbAnimal.Text = "动物"
        Me.rdbAnimal.UseVisualStyleBackColor = True
        '
        'grpRange
        '
        Me.grpRange.Controls.Add(Me.Label6)
        Me.grpRange.Controls.Add(Me.numWavePercent)
        Me.grpRange.Controls.Add(Me.Label5)
        Me.grpRange.Controls.Add(Me.numIntestineHigh)
        Me.grpRange.Controls.Add(Me.Label4)
        Me.grpRange.Controls.Add(Me.numIntestineLow)
        Me.grpRange.Controls.Add(Me.Label3)
        Me.grpRange.Controls.Add(Me.numStomachHigh)
        Me.grpRange.Controls.Add(Me.Label2)
        Me.grpRange.Controls.Add(Me.numStomachLow)
        Me.grpRange.Controls.Add(Me.Label1)
        Me.grpRange.Location = New System.Drawing.Point(12, 120)
        Me.grpRange.Name = "grpRange"
        Me.grpRange.Size = New System.Drawing.Size(300, 108)
        Me.grpRange.TabIndex = 2
        Me.grpRange.TabStop = False
        Me.grpRange.Text = "正常频率范围(cpm)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "胃电："
        '
        'numStomachLow
        '
        Me.numStomachLow.DecimalPlaces = 1
        Me.numStomachLow.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numStomachLow.Location = New System.Drawing.Point(90, 20)
        Me.numStomachLow.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.numStomachLow.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numStomachLow.Name = "numStomachLow"
        Me.numStomachLow.Size = New System.Drawing.Size(60, 21)
        Me.numStomachLow.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(156, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(6, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "~"
        '
        'numStomachHigh
        '
        Me.numStomachHigh.DecimalPlaces = 1
        Me.numStomachHigh.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numStomachHigh.Location = New System.Drawing.Point(172, 20)
        Me.numStomachHigh.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.numStomachHigh.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numStomachHigh.Name = "numStomachHigh"
        Me.numStomachHigh.Size = New System.Drawing.Size(60, 21)
        Me.numStomachHigh.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "肠电："
        '
        'numIntestineLow
        '
        Me.numIntestineLow.DecimalPlaces = 1
        Me.numIntestineLow.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numIntestineLow.Location = New System.Drawing.Point(90, 47)
        Me.numIntestineLow.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.numIntestineLow.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numIntestineLow.Name = "numIntestineLow"
        Me.numIntestineLow.Size = New System.Drawing.Size(60, 21)
        Me.numIntestineLow.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(156, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(6, 12)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "~"
        '
        'numIntestineHigh
        '
        Me.numIntestineHigh.DecimalPlaces = 1
        Me.numIntestineHigh.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numIntestineHigh.Location = New System.Drawing.Point(172, 47)
        Me.numIntestineHigh.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.numIntestineHigh.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numIntestineHigh.Name = "numIntestineHigh"
        Me.numIntestineHigh.Size = New System.Drawing.Size(60, 21)
        Me.numIntestineHigh.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 78)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(84, 12)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "胃电正常节律≥"
        '
        'numWavePercent
        '
        Me.numWavePercent.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numWavePercent.Location = New System.Drawing.Point(106, 74)
        Me.numWavePercent.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numWavePercent.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numWavePercent.Name = "numWavePercent"
        Me.numWavePercent.Size = New System.Drawing.Size(50, 21)
        Me.numWavePercent.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(160, 78)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(6, 12)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "%"
        '
        'grpTime
        '
        Me.grpTime.Controls.Add(Me.numAfterEat)
        Me.grpTime.Controls.Add(Me.ckbAfterEat)
        Me.grpTime.Controls.Add(Me.numBeforeEat)
        Me.grpTime.Controls.Add(Me.Label7)
        Me.grpTime.Location = New System.Drawing.Point(12, 234)
        Me.grpTime.Name = "grpTime"
        Me.grpTime.Size = New System.Drawing.Size(300, 80)
        Me.grpTime.TabIndex = 3
        Me.grpTime.TabStop = False
        Me.grpTime.Text = "采集时间(分钟)"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(36, 12)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "餐前："
        '
        'numBeforeEat
        '
        Me.numBeforeEat.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numBeforeEat.Location = New System.Drawing.Point(90, 20)
        Me.numBeforeEat.Maximum = New Decimal(New Integer() {240, 0, 0, 0})
        Me.numBeforeEat.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numBeforeEat.Name = "numBeforeEat"
        Me.numBeforeEat.Size = New System.Drawing.Size(60, 21)
        Me.numBeforeEat.TabIndex = 1
        '
        'ckbAfterEat
        '
        Me.ckbAfterEat.AutoSize = True
        Me.ckbAfterEat.Location = New System.Drawing.Point(16, 50)
        Me.ckbAfterEat.Name = "ckbAfterEat"
        Me.ckbAfterEat.Size = New System.Drawing.Size(72, 16)
        Me.ckbAfterEat.TabIndex = 2
        Me.ckbAfterEat.Text = "餐后采集"
        Me.ckbAfterEat.UseVisualStyleBackColor = True
        '
        'numAfterEat
        '
        Me.numAfterEat.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numAfterEat.Location = New System.Drawing.Point(90, 47)
        Me.numAfterEat.Maximum = New Decimal(New Integer() {240, 0, 0, 0})
        Me.numAfterEat.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numAfterEat.Name = "numAfterEat"
        Me.numAfterEat.Size = New System.Drawing.Size(60, 21)
        Me.numAfterEat.TabIndex = 3
        '
        'ckbDispFrePic
        '
        Me.ckbDispFrePic.AutoSize = True
        Me.ckbDispFrePic.Location = New System.Drawing.Point(28, 324)
        Me.ckbDispFrePic.Name = "ckbDispFrePic"
        Me.ckbDispFrePic.Size = New System.Drawing.Size(96, 16)
        Me.ckbDispFrePic.TabIndex = 4
        Me.ckbDispFrePic.Text = "显示实时主频"
        Me.ckbDispFrePic.UseVisualStyleBackColor = True
        '
        'ckbCheckChannelDown
        '
        Me.ckbCheckChannelDown.AutoSize = True
        Me.ckbCheckChannelDown.Location = New System.Drawing.Point(160, 324)
        Me.ckbCheckChannelDown.Name = "ckbCheckChannelDown"
        Me.ckbCheckChannelDown.Size = New System.Drawing.Size(96, 16)
        Me.ckbCheckChannelDown.TabIndex = 5
        Me.ckbCheckChannelDown.Text = "电极脱落提示"
        Me.ckbCheckChannelDown.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(156, 354)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = "确 定"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(237, 354)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "取 消"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmSetMainFre
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(324, 389)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.ckbCheckChannelDown)
        Me.Controls.Add(Me.ckbDispFrePic)
        Me.Controls.Add(Me.grpTime)
        Me.Controls.Add(Me.grpRange)
        Me.Controls.Add(Me.grpSubject)
        Me.Controls.Add(Me.grpType)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetMainFre"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "参数设置"
        CType(Me.numAfterEat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numBeforeEat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numWavePercent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numIntestineHigh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numIntestineLow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numStomachHigh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numStomachLow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpType.ResumeLayout(False)
        Me.grpType.PerformLayout()
        Me.grpSubject.ResumeLayout(False)
        Me.grpSubject.PerformLayout()
        Me.grpRange.ResumeLayout(False)
        Me.grpRange.PerformLayout()
        Me.grpTime.ResumeLayout(False)
        Me.grpTime.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpType As System.Windows.Forms.GroupBox
    Friend WithEvents rdbStomach As System.Windows.Forms.RadioButton
    Friend WithEvents rdbIntestine As System.Windows.Forms.RadioButton
    Friend WithEvents rdbBoth As System.Windows.Forms.RadioButton
    Friend WithEvents grpSubject As System.Windows.Forms.GroupBox
    Friend WithEvents rdbHuman As System.Windows.Forms.RadioButton
    Friend WithEvents rdbAnimal As System.Windows.Forms.RadioButton
    Friend WithEvents grpRange As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents numStomachLow As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents numStomachHigh As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents numIntestineLow As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents numIntestineHigh As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents numWavePercent As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents grpTime As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents numBeforeEat As System.Windows.Forms.NumericUpDown
    Friend WithEvents ckbAfterEat As System.Windows.Forms.CheckBox
    Friend WithEvents numAfterEat As System.Windows.Forms.NumericUpDown
    Friend WithEvents ckbDispFrePic As System.Windows.Forms.CheckBox
    Friend WithEvents ckbCheckChannelDown As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class

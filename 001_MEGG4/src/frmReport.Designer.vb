<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReport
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
        Me.lblPatient = New System.Windows.Forms.Label()
        Me.picWave = New System.Windows.Forms.PictureBox()
        Me.dgResult = New System.Windows.Forms.DataGridView()
        Me.btnClose = New System.Windows.Forms.Button()
        CType(Me.picWave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblPatient
        '
        Me.lblPatient.AutoSize = True
        Me.lblPatient.Location = New System.Drawing.Point(12, 12)
        Me.lblPatient.Name = "lblPatient"
        Me.lblPatient.Size = New System.Drawing.Size(600, 12)
        Me.lblPatient.TabIndex = 0
        '
        'picWave
        '
        Me.picWave.BackColor = System.Drawing.Color.White
        Me.picWave.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picWave.Location = New System.Drawing.Point(12, 32)
        Me.picWave.Name = "picWave"
        Me.picWave.Size = New System.Drawing.Size(760, 300)
        Me.picWave.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picWave.TabIndex = 3
        Me.picWave.TabStop = False
        '
        'dgResult
        '
        Me.dgResult.AllowUserToAddRows = False
        Me.dgResult.AllowUserToDeleteRows = False
        Me.dgResult.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgResult.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgResult.Location = New System.Drawing.Point(12, 342)
        Me.dgResult.Name = "dgResult"
        Me.dgResult.ReadOnly = True
        Me.dgResult.RowHeadersVisible = False
        Me.dgResult.RowTemplate.Height = 23
        Me.dgResult.Size = New System.Drawing.Size(760, 260)
        Me.dgResult.TabIndex = 1
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(697, 612)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "关  闭"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(784, 647)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.dgResult)
        Me.Controls.Add(Me.picWave)
        Me.Controls.Add(Me.lblPatient)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "报告"
        CType(Me.dgResult, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWave, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblPatient As System.Windows.Forms.Label
    Friend WithEvents picWave As System.Windows.Forms.PictureBox
    Friend WithEvents dgResult As System.Windows.Forms.DataGridView
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class

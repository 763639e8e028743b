<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPatient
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblAge = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtID = New System.Windows.Forms.TextBox
        Me.txtName = New System.Windows.Forms.TextBox
        Me.txtAge = New System.Windows.Forms.TextBox
        Me.txtHigh = New System.Windows.Forms.TextBox
        Me.txtPhone = New System.Windows.Forms.TextBox
        Me.txtAddress = New System.Windows.Forms.TextBox
        Me.txtBZ = New System.Windows.Forms.TextBox
        Me.txtBar = New System.Windows.Forms.TextBox
        Me.txtHospitalID = New System.Windows.Forms.TextBox
        Me.cmbGender = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.cmbMainStatue = New System.Windows.Forms.ComboBox
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnModify = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.dgPatient = New System.Windows.Forms.DataGridView
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtFiled = New System.Windows.Forms.TextBox
        Me.btnCheck = New System.Windows.Forms.Button
        Me.cmbWord = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.cmbMariage = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtZZOther = New System.Windows.Forms.TextBox
        Me.lblBirthDay = New System.Windows.Forms.Label
        Me.MTxtBirthYear = New System.Windows.Forms.MaskedTextBox
        Me.txtBedNumber = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtClinicID = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtIDNO = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.chkBaby = New System.Windows.Forms.CheckBox
        Me.txtApplyDoctor = New System.Windows.Forms.ComboBox
        Me.txtZHIXING = New System.Windows.Forms.ComboBox
        Me.txtSHENGQING = New System.Windows.Forms.ComboBox
        Me.btnAddDepart = New System.Windows.Forms.Button
        Me.btnExport = New System.Windows.Forms.Button
        CType(Me.dgPatient, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(14, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "病人编号*："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(35, 186)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "住院号："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(34, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "姓  名*："
        '
        'lblAge
        '
        Me.lblAge.AutoSize = True
        Me.lblAge.Font = New System.Drawing.Font("Times New Roman", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAge.Location = New System.Drawing.Point(398, 51)
        Me.lblAge.Name = "lblAge"
        Me.lblAge.Size = New System.Drawing.Size(58, 16)
        Me.lblAge.TabIndex = 3
        Me.lblAge.Text = "年  龄："
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Times New Roman", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(391, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 16)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "性  别*："
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Times New Roman", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(41, 240)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 16)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "住  址："
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Times New Roman", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(374, 105)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(82, 16)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "体  重(kg)："
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Times New Roman", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(21, 132)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(78, 16)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "联系方式："
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Times New Roman", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(13, 105)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(86, 16)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "身  高(cm)："
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Times New Roman", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(398, 186)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(58, 16)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "床  号："
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Times New Roman", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(41, 294)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(58, 16)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "备  注："
        '
        'txtID
        '
        Me.txtID.Location = New System.Drawing.Point(94, 22)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(169, 21)
        Me.txtID.TabIndex = 11
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(94, 49)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(169, 21)
        Me.txtName.TabIndex = 2
        '
        'txtAge
        '
        Me.txtAge.Location = New System.Drawing.Point(453, 49)
        Me.txtAge.Name = "txtAge"
        Me.txtAge.Size = New System.Drawing.Size(86, 21)
        Me.txtAge.TabIndex = 5
        '
        'txtHigh
        '
        Me.txtHigh.Location = New System.Drawing.Point(94, 103)
        Me.txtHigh.Name = "txtHigh"
        Me.txtHigh.Size = New System.Drawing.Size(169, 21)
        Me.txtHigh.TabIndex = 8
        '
        'txtPhone
        '
        Me.txtPhone.Location = New System.Drawing.Point(94, 130)
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(169, 21)
        Me.txtPhone.TabIndex = 10
        '
        'txtAddress
        '
        Me.txtAddress.Location = New System.Drawing.Point(94, 238)
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(499, 21)
        Me.txtAddress.TabIndex = 16
        '
        'txtBZ
        '
        Me.txtBZ.Location = New System.Drawing.Point(94, 291)
        Me.txtBZ.Multiline = True
        Me.txtBZ.Name = "txtBZ"
        Me.txtBZ.Size = New System.Drawing.Size(499, 45)
        Me.txtBZ.TabIndex = 17
        '
        'txtBar
        '
        Me.txtBar.Location = New System.Drawing.Point(453, 102)
        Me.txtBar.Name = "txtBar"
        Me.txtBar.Size = New System.Drawing.Size(140, 21)
        Me.txtBar.TabIndex = 9
        '
        'txtHospitalID
        '
        Me.txtHospitalID.Location = New System.Drawing.Point(94, 184)
        Me.txtHospitalID.Name = "txtHospitalID"
        Me.txtHospitalID.Size = New System.Drawing.Size(169, 21)
        Me.txtHospitalID.TabIndex = 6
        '
        'cmbGender
        '
        Me.cmbGender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGender.FormattingEnabled = True
        Me.cmbGender.Items.AddRange(New Object() {"男", "女"})
        Me.cmbGender.Location = New System.Drawing.Point(453, 23)
        Me.cmbGender.Name = "cmbGender"
        Me.cmbGender.Size = New System.Drawing.Size(140, 20)
        Me.cmbGender.TabIndex = 3
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Times New Roman", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(21, 267)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(78, 16)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "主要症状："
        '
        'cmbMainStatue
        '
        Me.cmbMainStatue.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMainStatue.FormattingEnabled = True
        Me.cmbMainStatue.Items.AddRange(New Object() {"", "胸痛", "吞咽困难", "胃酸反流", "烧心", "便秘", "大便失禁", "其他"})
        Me.cmbMainStatue.Location = New System.Drawing.Point(94, 265)
        Me.cmbMainStatue.Name = "cmbMainStatue"
        Me.cmbMainStatue.Size = New System.Drawing.Size(169, 20)
        Me.cmbMainStatue.TabIndex = 14
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(93, 342)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(75, 23)
        Me.btnAdd.TabIndex = 23
        Me.btnAdd.Text = "新  增"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(174, 342)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 24
        Me.btnSave.Text = "保  存"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnModify
        '
        Me.btnModify.Location = New System.Drawing.Point(255, 342)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(75, 23)
        Me.btnModify.TabIndex = 25
        Me.btnModify.Text = "修  改"
        Me.btnModify.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(336, 342)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 23)
        Me.btnDelete.TabIndex = 26
        Me.btnDelete.Text = "删  除"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'dgPatient
        '
        Me.dgPatient.AllowUserToAddRows = False
        Me.dgPatient.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightBlue
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Blue
        Me.dgPatient.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgPatient.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgPatient.Location = New System.Drawing.Point(13, 374)
        Me.dgPatient.MultiSelect = False
        Me.dgPatient.Name = "dgPatient"
        Me.dgPatient.ReadOnly = True
        Me.dgPatient.RowTemplate.Height = 23
        Me.dgPatient.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgPatient.Size = New System.Drawing.Size(609, 172)
        Me.dgPatient.TabIndex = 27
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 607)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(634, 22)
        Me.StatusStrip1.TabIndex = 28
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtFiled)
        Me.GroupBox1.Controls.Add(Me.btnCheck)
        Me.GroupBox1.Controls.Add(Me.cmbWord)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Font = New System.Drawing.Font("Times New Roman", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(13, 553)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(609, 46)
        Me.GroupBox1.TabIndex = 29
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "查询"
        '
        'txtFiled
        '
        Me.txtFiled.Location = New System.Drawing.Point(72, 14)
        Me.txtFiled.Name = "txtFiled"
        Me.txtFiled.Size = New System.Drawing.Size(196, 24)
        Me.txtFiled.TabIndex = 4
        '
        'btnCheck
        '
        Me.btnCheck.Location = New System.Drawing.Point(507, 17)
        Me.btnCheck.Name = "btnCheck"
        Me.btnCheck.Size = New System.Drawing.Size(75, 23)
        Me.btnCheck.TabIndex = 3
        Me.btnCheck.Text = "查  询"
        Me.btnCheck.UseVisualStyleBackColor = True
        '
        'cmbWord
        '
        Me.cmbWord.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWord.FormattingEnabled = True
        Me.cmbWord.Location = New System.Drawing.Point(369, 14)
        Me.cmbWord.Name = "cmbWord"
        Me.cmbWord.Size = New System.Drawing.Size(121, 24)
        Me.cmbWord.TabIndex = 2
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(285, 20)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(78, 16)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "查询关键词"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(16, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(50, 16)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "关键字"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(518, 342)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 30
        Me.btnClose.Text = "关  闭"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'cmbMariage
        '
        Me.cmbMariage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMariage.FormattingEnabled = True
        Me.cmbMariage.Items.AddRange(New Object() {"", "未知", "未婚", "已婚"})
        Me.cmbMariage.Location = New System.Drawing.Point(453, 76)
        Me.cmbMariage.Name = "cmbMariage"
        Me.cmbMariage.Size = New System.Drawing.Size(140, 20)
        Me.cmbMariage.TabIndex = 11
        Me.cmbMariage.Tag = ""
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Times New Roman", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(378, 78)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(78, 16)
        Me.Label15.TabIndex = 31
        Me.Label15.Text = "婚姻状况："
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Times New Roman", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(378, 132)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(78, 16)
        Me.Label16.TabIndex = 34
        Me.Label16.Text = "执行科室："
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Times New Roman", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(378, 157)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(78, 16)
        Me.Label17.TabIndex = 33
        Me.Label17.Text = "申请科室："
        '
        'txtZZOther
        '
        Me.txtZZOther.Location = New System.Drawing.Point(269, 264)
        Me.txtZZOther.Name = "txtZZOther"
        Me.txtZZOther.Size = New System.Drawing.Size(324, 21)
        Me.txtZZOther.TabIndex = 15
        '
        'lblBirthDay
        '
        Me.lblBirthDay.AutoSize = True
        Me.lblBirthDay.Font = New System.Drawing.Font("Times New Roman", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBirthDay.Location = New System.Drawing.Point(21, 78)
        Me.lblBirthDay.Name = "lblBirthDay"
        Me.lblBirthDay.Size = New System.Drawing.Size(78, 16)
        Me.lblBirthDay.TabIndex = 38
        Me.lblBirthDay.Text = "出生年月："
        '
        'MTxtBirthYear
        '
        Me.MTxtBirthYear.Location = New System.Drawing.Point(94, 76)
        Me.MTxtBirthYear.Name = "MTxtBirthYear"
        Me.MTxtBirthYear.Size = New System.Drawing.Size(89, 21)
        Me.MTxtBirthYear.TabIndex = 4
        Me.MTxtBirthYear.ValidatingType = GetType(Date)
        '
        'txtBedNumber
        '
        Me.txtBedNumber.Location = New System.Drawing.Point(453, 183)
        Me.txtBedNumber.Name = "txtBedNumber"
        Me.txtBedNumber.Size = New System.Drawing.Size(140, 21)
        Me.txtBedNumber.TabIndex = 7
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Times New Roman", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(21, 159)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(78, 16)
        Me.Label19.TabIndex = 39
        Me.Label19.Text = "申请医生："
        '
        'txtClinicID
        '
        Me.txtClinicID.Location = New System.Drawing.Point(94, 211)
        Me.txtClinicID.Name = "txtClinicID"
        Me.txtClinicID.Size = New System.Drawing.Size(169, 21)
        Me.txtClinicID.TabIndex = 42
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Times New Roman", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(35, 213)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(64, 16)
        Me.Label20.TabIndex = 41
        Me.Label20.Text = "门诊号："
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Times New Roman", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(183, 81)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(81, 16)
        Me.Label21.TabIndex = 43
        Me.Label21.Text = "如:19991208"
        '
        'txtIDNO
        '
        Me.txtIDNO.Location = New System.Drawing.Point(453, 211)
        Me.txtIDNO.Name = "txtIDNO"
        Me.txtIDNO.Size = New System.Drawing.Size(140, 21)
        Me.txtIDNO.TabIndex = 45
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Times New Roman", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(405, 213)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(51, 16)
        Me.Label22.TabIndex = 44
        Me.Label22.Text = "ID号："
        '
        'chkBaby
        '
        Me.chkBaby.AutoSize = True
        Me.chkBaby.Location = New System.Drawing.Point(542, 52)
        Me.chkBaby.Name = "chkBaby"
        Me.chkBaby.Size = New System.Drawing.Size(60, 16)
        Me.chkBaby.TabIndex = 46
        Me.chkBaby.Text = "婴幼儿"
        Me.chkBaby.UseVisualStyleBackColor = True
        '
        'txtApplyDoctor
        '
        Me.txtApplyDoctor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtApplyDoctor.FormattingEnabled = True
        Me.txtApplyDoctor.Location = New System.Drawing.Point(94, 156)
        Me.txtApplyDoctor.Name = "txtApplyDoctor"
        Me.txtApplyDoctor.Size = New System.Drawing.Size(169, 20)
        Me.txtApplyDoctor.TabIndex = 13
        Me.txtApplyDoctor.Tag = ""
        '
        'txtZHIXING
        '
        Me.txtZHIXING.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtZHIXING.FormattingEnabled = True
        Me.txtZHIXING.Items.AddRange(New Object() {"", "消化内科", "消化内镜中心", "脾胃病科", "儿科", "中医科", "胃肠外科"})
        Me.txtZHIXING.Location = New System.Drawing.Point(453, 131)
        Me.txtZHIXING.Name = "txtZHIXING"
        Me.txtZHIXING.Size = New System.Drawing.Size(140, 20)
        Me.txtZHIXING.TabIndex = 47
        Me.txtZHIXING.Tag = ""
        '
        'txtSHENGQING
        '
        Me.txtSHENGQING.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtSHENGQING.FormattingEnabled = True
        Me.txtSHENGQING.Items.AddRange(New Object() {"", "消化内科", "胃肠外科", "脾胃病科", "儿科", "中医科", "老年科"})
        Me.txtSHENGQING.Location = New System.Drawing.Point(453, 156)
        Me.txtSHENGQING.Name = "txtSHENGQING"
        Me.txtSHENGQING.Size = New System.Drawing.Size(140, 20)
        Me.txtSHENGQING.TabIndex = 48
        '
        'btnAddDepart
        '
        Me.btnAddDepart.Location = New System.Drawing.Point(595, 130)
        Me.btnAddDepart.Name = "btnAddDepart"
        Me.btnAddDepart.Size = New System.Drawing.Size(21, 47)
        Me.btnAddDepart.TabIndex = 49
        Me.btnAddDepart.Text = "+"
        Me.btnAddDepart.UseVisualStyleBackColor = True
        '
        'btnExport
        '
        Me.btnExport.Location = New System.Drawing.Point(437, 342)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(75, 23)
        Me.btnExport.TabIndex = 50
        Me.btnExport.Text = "统  计"
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'frmPatient
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(634, 629)
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.btnAddDepart)
        Me.Controls.Add(Me.txtSHENGQING)
        Me.Controls.Add(Me.txtZHIXING)
        Me.Controls.Add(Me.txtApplyDoctor)
        Me.Controls.Add(Me.chkBaby)
        Me.Controls.Add(Me.txtIDNO)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.txtClinicID)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.txtBedNumber)
        Me.Controls.Add(Me.MTxtBirthYear)
        Me.Controls.Add(Me.lblBirthDay)
        Me.Controls.Add(Me.txtZZOther)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.cmbMariage)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.dgPatient)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnModify)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.cmbMainStatue)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.cmbGender)
        Me.Controls.Add(Me.txtHospitalID)
        Me.Controls.Add(Me.txtBar)
        Me.Controls.Add(Me.txtBZ)
        Me.Controls.Add(Me.txtAddress)
        Me.Controls.Add(Me.txtPhone)
        Me.Controls.Add(Me.txtHigh)
        Me.Controls.Add(Me.txtAge)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblAge)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmPatient"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "病人信息录入"
        CType(Me.dgPatient, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblAge As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents txtAge As System.Windows.Forms.TextBox
    Friend WithEvents txtHigh As System.Windows.Forms.TextBox
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtBZ As System.Windows.Forms.TextBox
    Friend WithEvents txtBar As System.Windows.Forms.TextBox
    Friend WithEvents txtHospitalID As System.Windows.Forms.TextBox
    Friend WithEvents cmbGender As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmbMainStatue As System.Windows.Forms.ComboBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnModify As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents dgPatient As System.Windows.Forms.DataGridView
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtFiled As System.Windows.Forms.TextBox
    Friend WithEvents btnCheck As System.Windows.Forms.Button
    Friend WithEvents cmbWord As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents cmbMariage As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtZZOther As System.Windows.Forms.TextBox
    Friend WithEvents lblBirthDay As System.Windows.Forms.Label
    Friend WithEvents MTxtBirthYear As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtBedNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtClinicID As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtIDNO As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents chkBaby As System.Windows.Forms.CheckBox
    Friend WithEvents txtApplyDoctor As System.Windows.Forms.ComboBox
    Friend WithEvents txtZHIXING As System.Windows.Forms.ComboBox
    Friend WithEvents txtSHENGQING As System.Windows.Forms.ComboBox
    Friend WithEvents btnAddDepart As System.Windows.Forms.Button
    Friend WithEvents btnExport As System.Windows.Forms.Button
End Class

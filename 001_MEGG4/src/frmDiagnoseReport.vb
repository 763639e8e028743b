' Shows, saves and edits a diagnosis report for the current operation. On load it fills the report
' fields from a saved DiagnoseReport row, or else from shared session values, and runs GetMAX_CPM.
' When bViewSigal is set, GetMAX_CPM finds each channel's before-meal and after-meal spectral peak
' in the 1–5 cpm band. Load then lays those peaks, the myArr/myArr2 statistics and an after/before
' ratio into a read-only grid, and loads four stored channel images. Save inserts a new report and
' flags the matching study row; Update rewrites only the result and advice. GetMAX_CPM must run
' before the grid rows are built, because the DF, DP and RP rows read the arrays it fills.
Imports System.Data.OleDb
Imports System.IO

Public Class frmDiagnoseReport
    Dim instclsPublic As clsPublic
    Dim instfrmDiagnoseReportPrint As frmDiagnoseReportPrint

    ''' <summary>
    ''' VB array bounds are upper bounds, so each of these string arrays holds 11 elements, indexes
    ''' 0 to 10.
    ''' </summary>
    Dim strArray1(10) As String
    Dim strArray2(10) As String
    Dim strArray3(10) As String
    Dim strArray4(10) As String
    Dim strArray5(10) As String
    Dim strArray6(10) As String
    Dim strArray7(10) As String
    Dim strArray8(10) As String

    Dim strArrayResult(10) As String
    Dim strArrayResult1(10) As String
    Dim strArrayResult2(10) As String
    Dim strArrayResult3(10) As String

    Dim ds As Single()
    ''' <summary>
    ''' fds..fds4 take the before-meal spectrum of channels 1–4 from GetDspSignal, and fs takes the
    ''' matching axis; each stays Nothing until GetMAX_CPM makes that channel's call.
    ''' </summary>
    Dim fs As Single()
    Dim fds As Single()
    Dim fds2 As Single()
    Dim fds3 As Single()
    Dim fds4 As Single()
    Dim Ads As Single()
    Dim Afs As Single()

    ''' <summary>
    ''' Afds..Afds4 and Afs are the after-meal counterparts, and GetMAX_CPM fills them for all four
    ''' channels whatever the selection.
    ''' </summary>
    Dim Afds As Single()
    Dim Afds2 As Single()
    Dim Afds3 As Single()
    Dim Afds4 As Single()

    ''' <summary>
    ''' All GetDspSignal calls share these two values; they are not kept per channel.
    ''' </summary>
    Dim max_data As Single
    Dim min_data As Single

    ''' <summary>
    ''' GetMAX_CPM replaces this with a fresh clsFIR each time it runs with bViewSigal set.
    ''' </summary>
    Dim instclsFir As New clsFIR
    '定义，用来降MATLAB滤波后的波形指针
    Private Sub frmDiagnoseReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Panel sizes follow the form: the report panel gets all but 350 pixels of width, and the
        ' two image rows split what is left under a 250-pixel band. For example, a 1200-pixel-wide
        ' form gives Panel2 a width of 850.
        Panel2.Width = Me.Width - 350 '右边报告信息面板宽度
        Panel17.Height = Panel2.Height - 250
        Panel5.Height = Panel17.Height / 2   '下面第二排panel高度
        Panel9.Width = Panel4.Width / 2 '第一排第一张图片的宽度
        Panel7.Width = Panel5.Width / 2 '第二排第一张图片的宽度

        ' The operation number is embedded as a SQL literal, so single quotes are doubled (O'Brien
        ' becomes O''Brien); every query in this form uses the same escaping.
        Dim strOption As String = "select * from DiagnoseReport where  操作编号='" & Replace(option_ID, "'", "''") & "'"
        instclsPublic = New clsPublic

        oleDbReader = instclsPublic.DataReader(oleDbConnection1, strOption)

        ' GetValue positions 0–6 assume the table's column order matches the column list that
        ' Save_Click inserts: operation number, patient number, name, doctor, date, result,
        ' advice.
        If oleDbReader.Read() Then
            '如果读到数据，则说明已存在诊断报告，直接显示出来
            tbOption_ID.Text = oleDbReader.GetValue(0)
            tbP_ID.Text = oleDbReader.GetValue(1)
            tbP_Name.Text = oleDbReader.GetValue(2)
            tbDoctor_Name.Text = oleDbReader.GetValue(3)
            tbOption_Date.Text = oleDbReader.GetValue(4)
            rtbDiagnose_result.Text = oleDbReader.GetValue(5)
            rtbDoctor_advice.Text = oleDbReader.GetValue(6)
        Else
            '填充报告信息
            tbOption_ID.Text = option_ID
            tbP_ID.Text = p_ID
            tbP_Name.Text = p_name
            tbDoctor_Name.Text = doctor_name
            tbOption_Date.Text = option_date
        End If
        ' The picture query below opens another reader on oleDbConnection1, so this shared reader
        ' has to be closed first.
        oleDbReader.Close()
        '将MATLAB数字滤波的标记字读出来
        '获取硬件滤波参数
        Try
            ' The file holds five lines read in order: three integers for m_nFilterType,
            ' m_nWindowType and m_nFilterOrder, then two Single values for m_dblWl and m_dblWh. A
            ' missing file leaves the m_ values unchanged, and a bad line is shown as a message
            ' instead of stopping the load.
            If bViewSigal Then
                If File.Exists(Application.StartupPath + "/MedIni/FirParameter") Then

                    Dim sr As StreamReader = File.OpenText(Application.StartupPath + "/MedIni/FirParameter")

                    m_nFilterType = CInt(sr.ReadLine)
                    m_nWindowType = CInt(sr.ReadLine)
                    m_nFilterOrder = CInt(sr.ReadLine)
                    m_dblWl = CSng(sr.ReadLine)
                    m_dblWh = CSng(sr.ReadLine)
                    sr.Close()
                End If
            End If
        Catch exp As Exception
            MessageBox.Show(exp.Message, "提示信息", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        ' Must come before the grid is built, because the DF, DP and RP rows read the BeforeEat_
        ' and AfterEat_ arrays as this call leaves them.
        Call GetMAX_CPM()
        Dim TimeTable As New DataTable '为数据表用TimeTable 赋值 
        ' Every column refuses nulls and is read-only. ReadOnly only blocks changes after a row
        ' belongs to the table, so each new row can still be filled, but every cell must be set
        ' before Rows.Add.
        TimeTable.Columns.Add("参数名称", Type.GetType("System.String"))
        TimeTable.Columns("参数名称").AllowDBNull = False
        TimeTable.Columns("参数名称").MaxLength = 40
        TimeTable.Columns("参数名称").ReadOnly = True
        ' Channel columns come in before-meal/after-meal pairs for channels 1–4; with MaxLength
        ' 15, assigning a longer string throws ArgumentException.
        TimeTable.Columns.Add("1通道餐前", Type.GetType("System.String"))
        TimeTable.Columns("1通道餐前").AllowDBNull = False
        TimeTable.Columns("1通道餐前").MaxLength = 15
        TimeTable.Columns("1通道餐前").ReadOnly = True
        TimeTable.Columns.Add("1通道餐后", Type.GetType("System.String"))
        TimeTable.Columns("1通道餐后").AllowDBNull = False
        TimeTable.Columns("1通道餐后").MaxLength = 15
        TimeTable.Columns("1通道餐后").ReadOnly = True
        TimeTable.Columns.Add("2通道餐前", Type.GetType("System.String"))
        TimeTable.Columns("2通道餐前").AllowDBNull = False
        TimeTable.Columns("2通道餐前").MaxLength = 15
        TimeTable.Columns("2通道餐前").ReadOnly = True
        TimeTable.Columns.Add("2通道餐后", Type.GetType("System.String"))
        TimeTable.Columns("2通道餐后").AllowDBNull = False
        TimeTable.Columns("2通道餐后").MaxLength = 15
        TimeTable.Columns("2通道餐后").ReadOnly = True
        TimeTable.Columns.Add("3通道餐前", Type.GetType("System.String"))
        TimeTable.Columns("3通道餐前").AllowDBNull = False
        TimeTable.Columns("3通道餐前").MaxLength = 15
        TimeTable.Columns("3通道餐前").ReadOnly = True '设置只读 

        TimeTable.Columns.Add("3通道餐后", Type.GetType("System.String"))
        TimeTable.Columns("3通道餐后").AllowDBNull = False
        TimeTable.Columns("3通道餐后").MaxLength = 15
        TimeTable.Columns("3通道餐后").ReadOnly = True '设置只读

        TimeTable.Columns.Add("4通道餐前", Type.GetType("System.String"))
        TimeTable.Columns("4通道餐前").AllowDBNull = False
        TimeTable.Columns("4通道餐前").MaxLength = 15
        TimeTable.Columns("4通道餐前").ReadOnly = True '设置只读

        TimeTable.Columns.Add("4通道餐后", Type.GetType("System.String"))
        TimeTable.Columns("4通道餐后").AllowDBNull = False
        TimeTable.Columns("4通道餐后").MaxLength = 15
        TimeTable.Columns("4通道餐后").ReadOnly = True '设置只读


        DataGridView1.DataSource = TimeTable '为DataGrid 控件赋值 

        ' Before any analysis myArr and myArr2 hold Nothing, which the non-null columns refuse:
        ' such a cell stays empty.
        For i As Integer = 0 To 3
            For j As Integer = 0 To 7
                If myArr(i, j) Is Nothing Then myArr(i, j) = ""
                If myArr2(i, j) Is Nothing Then myArr2(i, j) = ""
            Next
        Next
        ' Rows 1–8 take statistic 0–7 of each channel from myArr (before the meal) and myArr2
        ' (after the meal), both indexed as (channel, statistic).
        Dim TimeRows1 As DataRow = TimeTable.NewRow() '定义新行 

        TimeRows1("参数名称") = "normal"
        TimeRows1("1通道餐前") = myArr(0, 0)
        TimeRows1("1通道餐后") = myArr2(0, 0)
        TimeRows1("2通道餐前") = myArr(1, 0)
        TimeRows1("2通道餐后") = myArr2(1, 0)
        TimeRows1("3通道餐前") = myArr(2, 0)
        TimeRows1("3通道餐后") = myArr2(2, 0)
        TimeRows1("4通道餐前") = myArr(3, 0)
        TimeRows1("4通道餐后") = myArr2(3, 0)


        TimeTable.Rows.Add(TimeRows1) '给数据表添加行 

        Dim TimeRows2 As DataRow = TimeTable.NewRow() '定义新行 

        TimeRows2("参数名称") = "brady(%)"
        TimeRows2("1通道餐前") = myArr(0, 1)
        TimeRows2("1通道餐后") = myArr2(0, 1)
        TimeRows2("2通道餐前") = myArr(1, 1)
        TimeRows2("2通道餐后") = myArr2(1, 1)
        TimeRows2("3通道餐前") = myArr(2, 1)
        TimeRows2("3通道餐后") = myArr2(2, 1)
        TimeRows2("4通道餐前") = myArr(3, 1)
        TimeRows2("4通道餐后") = myArr2(3, 1)

        TimeTable.Rows.Add(TimeRows2) '给数据表添加行 

        Dim TimeRows3 As DataRow = TimeTable.NewRow() '定义新行 

        TimeRows3("参数名称") = "tahcy(%)"
        TimeRows3("1通道餐前") = myArr(0, 2)
        TimeRows3("1通道餐后") = myArr2(0, 2)
        TimeRows3("2通道餐前") = myArr(1, 2)
        TimeRows3("2通道餐后") = myArr2(1, 2)
        TimeRows3("3通道餐前") = myArr(2, 2)
        TimeRows3("3通道餐后") = myArr2(2, 2)
        TimeRows3("4通道餐前") = myArr(3, 2)
        TimeRows3("4通道餐后") = myArr2(3, 2)

        TimeTable.Rows.Add(TimeRows3) '给数据表添加行 

        Dim TimeRows4 As DataRow = TimeTable.NewRow() '定义新行 

        TimeRows4("参数名称") = "arrhythmia(%)"
        TimeRows4("1通道餐前") = myArr(0, 3)
        TimeRows4("1通道餐后") = myArr2(0, 3)
        TimeRows4("2通道餐前") = myArr(1, 3)
        TimeRows4("2通道餐后") = myArr2(1, 3)
        TimeRows4("3通道餐前") = myArr(2, 3)
        TimeRows4("3通道餐后") = myArr2(2, 3)
        TimeRows4("4通道餐前") = myArr(3, 3)
        TimeRows4("4通道餐后") = myArr2(3, 3)

        TimeTable.Rows.Add(TimeRows4) '给数据表添加行 

        Dim TimeRows5 As DataRow = TimeTable.NewRow() '定义新行 

        TimeRows5("参数名称") = "IC(F)"
        TimeRows5("1通道餐前") = myArr(0, 4)
        TimeRows5("1通道餐后") = myArr2(0, 4)
        TimeRows5("2通道餐前") = myArr(1, 4)
        TimeRows5("2通道餐后") = myArr2(1, 4)
        TimeRows5("3通道餐前") = myArr(2, 4)
        TimeRows5("3通道餐后") = myArr2(2, 4)
        TimeRows5("4通道餐前") = myArr(3, 4)
        TimeRows5("4通道餐后") = myArr2(3, 4)

        TimeTable.Rows.Add(TimeRows5) '给数据表添加行 

        Dim TimeRows6 As DataRow = TimeTable.NewRow() '定义新行 

        TimeRows6("参数名称") = "IC(P)"
        TimeRows6("1通道餐前") = myArr(0, 5)
        TimeRows6("1通道餐后") = myArr2(0, 5)
        TimeRows6("2通道餐前") = myArr(1, 5)
        TimeRows6("2通道餐后") = myArr2(1, 5)
        TimeRows6("3通道餐前") = myArr(2, 5)
        TimeRows6("3通道餐后") = myArr2(2, 5)
        TimeRows6("4通道餐前") = myArr(3, 5)
        TimeRows6("4通道餐后") = myArr2(3, 5)

        TimeTable.Rows.Add(TimeRows6) '给数据表添加行 

        Dim TimeRows7 As DataRow = TimeTable.NewRow() '定义新行 

        TimeRows7("参数名称") = "SD(F)"
        TimeRows7("1通道餐前") = myArr(0, 6)
        TimeRows7("1通道餐后") = myArr2(0, 6)
        TimeRows7("2通道餐前") = myArr(1, 6)
        TimeRows7("2通道餐后") = myArr2(1, 6)
        TimeRows7("3通道餐前") = myArr(2, 6)
        TimeRows7("3通道餐后") = myArr2(2, 6)
        TimeRows7("4通道餐前") = myArr(3, 6)
        TimeRows7("4通道餐后") = myArr2(3, 6)

        TimeTable.Rows.Add(TimeRows7) '给数据表添加行 

        Dim TimeRows8 As DataRow = TimeTable.NewRow() '定义新行 

        TimeRows8("参数名称") = "SD(P)"
        TimeRows8("1通道餐前") = myArr(0, 7)
        TimeRows8("1通道餐后") = myArr2(0, 7)
        TimeRows8("2通道餐前") = myArr(1, 7)
        TimeRows8("2通道餐后") = myArr2(1, 7)
        TimeRows8("3通道餐前") = myArr(2, 7)
        TimeRows8("3通道餐后") = myArr2(2, 7)
        TimeRows8("4通道餐前") = myArr(3, 7)
        TimeRows8("4通道餐后") = myArr2(3, 7)

        TimeTable.Rows.Add(TimeRows8) '给数据表添加行 
        '-----------------------------------
        Dim TimeRows As DataRow = TimeTable.NewRow()
        ' The DF row shows each channel's peak frequency in cpm from GetMAX_CPM, rounded to two
        ' decimals, or 0 where no peak was found.
        TimeRows("参数名称") = "DF"
        TimeRows("1通道餐前") = BeforeEat_cpm(0)
        TimeRows("1通道餐后") = AfterEat_cpm(0)
        TimeRows("2通道餐前") = BeforeEat_cpm(1)
        TimeRows("2通道餐后") = AfterEat_cpm(1)
        TimeRows("3通道餐前") = BeforeEat_cpm(2)
        TimeRows("3通道餐后") = AfterEat_cpm(2)
        TimeRows("4通道餐前") = BeforeEat_cpm(3)
        TimeRows("4通道餐后") = AfterEat_cpm(3)

        TimeTable.Rows.Add(TimeRows)


        TimeRows = TimeTable.NewRow()
        ' The DP row shows the peak value found at that same frequency.
        TimeRows("参数名称") = "DP"
        TimeRows("1通道餐前") = BeforeEat_ds(0)
        TimeRows("1通道餐后") = AfterEat_ds(0)
        TimeRows("2通道餐前") = BeforeEat_ds(1)
        TimeRows("2通道餐后") = AfterEat_ds(1)
        TimeRows("3通道餐前") = BeforeEat_ds(2)
        TimeRows("3通道餐后") = AfterEat_ds(2)
        TimeRows("4通道餐前") = BeforeEat_ds(3)
        TimeRows("4通道餐后") = AfterEat_ds(3)
        TimeTable.Rows.Add(TimeRows)


        TimeRows = TimeTable.NewRow()
        ' RP has only an after-meal value, so each before-meal cell gets an empty string to
        ' satisfy the non-null columns.
        TimeRows("参数名称") = "RP"
        TimeRows("1通道餐前") = ""
        If AnalyseChannel(0) And BeforeEat_ds(0) <> 0 Then
            ' RP is after-meal peak power over before-meal peak power, rounded to two decimals.
            ' For example, 12.5 / 5.0 = 2.5, times 100 is 250, CLng gives 250, and divided by 100
            ' the result is 2.5. A channel without a before-meal peak (nothing analysed) shows no RP.
            TimeRows("1通道餐后") = CStr(CLng(AfterEat_ds(0) / BeforeEat_ds(0) * 100) / 100)
        Else
            TimeRows("1通道餐后") = ""
        End If
        TimeRows("2通道餐前") = ""
        If AnalyseChannel(1) And BeforeEat_ds(1) <> 0 Then
            TimeRows("2通道餐后") = CStr(CLng(AfterEat_ds(1) / BeforeEat_ds(1) * 100) / 100)
        Else
            TimeRows("2通道餐后") = ""
        End If
        TimeRows("3通道餐前") = ""
        If AnalyseChannel(2) And BeforeEat_ds(2) <> 0 Then
            TimeRows("3通道餐后") = CStr(CLng(AfterEat_ds(2) / BeforeEat_ds(2) * 100) / 100)
        Else
            TimeRows("3通道餐后") = ""
        End If
        TimeRows("4通道餐前") = ""
        If AnalyseChannel(3) And BeforeEat_ds(3) <> 0 Then
            TimeRows("4通道餐后") = CStr(CLng(AfterEat_ds(3) / BeforeEat_ds(3) * 100) / 100)
        Else
            TimeRows("4通道餐后") = ""
        End If
        TimeTable.Rows.Add(TimeRows)

        '-----------------------------
        Dim myCmd As New OleDbCommand("select 通道1分析图,通道2分析图,通道3分析图,通道4分析图 from picture where 操作编号='" & Replace(option_ID, "'", "''") & "'")
        Dim dr As OleDbDataReader
        Dim arrImage() As Byte '声明一个Byte型数组来保存图片数据 
        Dim m As MemoryStream
        myCmd.CommandType = CommandType.Text '设置SQLCommand 类的执行类型 
        myCmd.Connection = oleDbConnection1 '获取SQLCommand 类的SQLConnection 属性 
        dr = myCmd.ExecuteReader(CommandBehavior.SingleRow) '调用SqlCommand 类的ExecuteReader 方法
        '------------------true----------------------
        If dr.Read Then '调用DataReader 类的Read 方法获取数据 
            ' Channel images 1–4 go to PictureBox3, PictureBox4, PictureBox1 and PictureBox2, in
            ' that order.
            If Not IsDBNull(dr(0)) Then '用IsDBNull 来判断是否含有图片 
                arrImage = CType(dr(0), Byte()) '获取SQLDataReader 中的内容按字节方式赋值给Byte 数组 
                ' Each MemoryStream is left open: an Image created by FromStream needs its stream
                ' for as long as the image is in use, so disposing the stream here would break
                ' later drawing.
                m = New MemoryStream(arrImage) '利用MemoryStream 将数组的内容写入内存流 
                PictureBox3.Image = Image.FromStream(m) '利用FromStream 将内存流转换为图片 

                arrImage = CType(dr(1), Byte())
                m = New MemoryStream(arrImage)
                PictureBox4.Image = Image.FromStream(m) '利用FromStream 将内存流转换为图片 

                '-----------------------------------------------------------
                arrImage = CType(dr(2), Byte()) '获取SQLDataReader 中的内容按字节方式赋值给Byte 数组 
                m = New MemoryStream(arrImage) '利用MemoryStream 将数组的内容写入内存流 
                PictureBox1.Image = Image.FromStream(m) '利用FromStream 将内存流转换为图片 

                arrImage = CType(dr(3), Byte()) '获取SQLDataReader 中的内容按字节方式赋值给Byte 数组 
                m = New MemoryStream(arrImage) '利用MemoryStream 将数组的内容写入内存流 
                PictureBox2.Image = Image.FromStream(m) '利用FromStream 将内存流转换为图片 

            Else
                ' A row without the first image shows this message and leaves all four picture
                ' boxes empty.
                MsgBox("无图片") 'IsDBNull 如果是DBNull 类则返回True,否则返回false 
            End If
            '-----------------false----------------------------
        Else
            MsgBox("无图片数据，请先用运行谱分析。")

        End If
        ' Closing this reader frees oleDbConnection1 for the queries in Save and Update.
        dr.Close()

        dr = Nothing
        myCmd = Nothing
    End Sub


    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' A new print form is created on every click and shown without blocking, so several can be
        ' open at once.
        instfrmDiagnoseReportPrint = New frmDiagnoseReportPrint
        instfrmDiagnoseReportPrint.Show()
    End Sub

    ''' <summary>
    ''' Refuses to insert a second report for the same operation number and sends the user to Update
    ''' instead.
    ''' </summary>
    Private Sub Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Save.Click
        instclsPublic = New clsPublic
        Dim strSql As String = "select * from DiagnoseReport where 操作编号='" & Replace(tbOption_ID.Text, "'", "''") & "'"
        oleDbReader = instclsPublic.DataReader(oleDbConnection1, strSql)
        If oleDbReader.Read Then
            MessageBox.Show("此病人信息已经存在，请选择修改！", "提示信息", MessageBoxButtons.OK, MessageBoxIcon.Information)
            oleDbReader.Close()
            Exit Sub
        End If
        oleDbReader.Close()
        ' This column list sets the order that Load reads back by position.
        strSql = "insert into DiagnoseReport(操作编号,病人编号,病人姓名,医生姓名,诊断日期,诊断结果,医生建议) values('" &
            Replace(tbOption_ID.Text, "'", "''") & "','" & Replace(tbP_ID.Text, "'", "''") & "','" & Replace(tbP_Name.Text, "'", "''") & "','" &
            Replace(tbDoctor_Name.Text, "'", "''") & "','" & Replace(tbOption_Date.Text, "'", "''") &
            "','" & Replace(rtbDiagnose_result.Text, "'", "''") & "','" & Replace(rtbDoctor_advice.Text, "'", "''") & "')"
        Dim intResult As Integer = instclsPublic.DataExecuteNonQuery(oleDbConnection1, strSql)
        If intResult >= 1 Then

            ' The study row is matched on the operation number shown in the form but on the shared
            ' p_ID, not on the patient text box.
            strSql = "select * from study where 操作编号='" & Replace(tbOption_ID.Text, "'", "''") & "' and 病人编号='" & Replace(p_ID, "'", "''") & "'"
            oleDbReader = instclsPublic.DataReader(oleDbConnection1, strSql)
            If oleDbReader.Read Then
                ' Position 8 is compared and the update writes 分析. Only a '否' row is switched to
                ' '是', and only then does the success message appear. If the flag is already set
                ' or there is no study row, the report is saved without any message.
                If oleDbReader.GetValue(8) = "否" Then
                    ' The reader is closed once GetValue(1) has built the command, because the
                    ' update runs on the same connection; calling Close again below has no effect.
                    strSql = "update study set 分析='是' where 操作编号='" + oleDbReader.GetValue(1) + "'"
                    oleDbReader.Close()
                    intResult = instclsPublic.DataExecuteNonQuery(oleDbConnection1, strSql)

                    If intResult >= 1 Then
                        MsgBox("数据保存成功！")
                    End If

                End If
            End If
            oleDbReader.Close()
        Else
            ' Shown only when the insert changed no rows.
            MsgBox("数据保存失败！")
        End If
    End Sub


    ''' <summary>
    ''' Changes only the result and advice, keyed on the operation number. With no saved report,
    ''' zero rows change and the failure message appears.
    ''' </summary>
    Private Sub Update_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Update.Click

        Dim strSql As String = "update DiagnoseReport set 诊断结果='" & Replace(rtbDiagnose_result.Text, "'", "''") & "',医生建议='" &
                               Replace(rtbDoctor_advice.Text, "'", "''") & "' where 操作编号='" & Replace(tbOption_ID.Text, "'", "''") & "'"
        instclsPublic = New clsPublic
        Dim intResult = instclsPublic.DataExecuteNonQuery(oleDbConnection1, strSql)
        If intResult >= 1 Then
            MsgBox("修改成功！")
        Else
            MsgBox("修改失败！")
        End If

    End Sub

    ''' <summary>
    ''' Finds, for each channel, the largest spectral value between 1 and 5 cpm before and after the
    ''' meal. It stores the value in BeforeEat_ds/AfterEat_ds and its frequency in
    ''' BeforeEat_cpm/AfterEat_cpm, both rounded to two decimals. Nothing is computed when
    ''' bViewSigal is off.
    ''' </summary>
    Function GetMAX_CPM() As Boolean

        If bViewSigal Then
            ' Reads the same five filter settings as Load, before any channel is filtered.
            If File.Exists(Application.StartupPath + "/MedIni/FirParameter") Then

                Dim sr As StreamReader = File.OpenText(Application.StartupPath + "/MedIni/FirParameter")

                m_nFilterType = CInt(sr.ReadLine)
                m_nWindowType = CInt(sr.ReadLine)
                m_nFilterOrder = CInt(sr.ReadLine)
                m_dblWl = CSng(sr.ReadLine)
                m_dblWh = CSng(sr.ReadLine)
                sr.Close()
            End If

            instclsPublic = New clsPublic
            instclsFir = New clsFIR
            Dim i As Integer
            ' instclsFir.GetFilterSingal is called for every selected channel before any spectrum
            ' is taken.
            For i = 0 To 3
                If Not bChannelSelectedSample(i) Then
                    Continue For
                End If
                instclsFir.GetFilterSingal(i)
            Next

            Dim j As Integer
            For j = 0 To 3
                If Not bChannelSelectedSample(j) Then
                    Continue For
                End If

                ' ts is declared with upper bound GetLength(1), so it has one more element than a
                ' pSignal row; the copy fills all but the last element, which stays 0.
                Dim ts(pSignal.GetLength(1)) As Single
                For i = 0 To pSignal.GetLength(1) - 1 '生成一个新的波形
                    ts(i) = pSignal(j, i)
                Next
                ' Each selected channel's before-meal spectrum goes into its own array, called
                ' with BeforeEatDataIndex and a final 0. fs is passed in every call, so it ends up
                ' as the last selected channel's axis.
                Select Case j + 1
                    Case 1
                        Call instclsPublic.GetDspSignal(ts, BeforeEatDataIndex, fds, fs, max_data, min_data, 0)
                    Case 2
                        Call instclsPublic.GetDspSignal(ts, BeforeEatDataIndex, fds2, fs, max_data, min_data, 0)
                    Case 3
                        Call instclsPublic.GetDspSignal(ts, BeforeEatDataIndex, fds3, fs, max_data, min_data, 0)
                    Case 4
                        Call instclsPublic.GetDspSignal(ts, BeforeEatDataIndex, fds4, fs, max_data, min_data, 0)
                End Select


            Next

            Dim dblMaxCpm As Single = 0.0
            Dim iMaxCpmIndex As Integer
            Dim k As Integer


            '求得最大cpm及其下标
            For k = 5 To If(bChannelSelectedSample(0), fds.Length, 0) - 1
                If fds(k) > dblMaxCpm Then
                    dblMaxCpm = fds(k)
                    iMaxCpmIndex = k
                End If

            Next


            '用matlab变换完的波形求得峰值
            Dim z As Integer
            ' After-meal spectra are taken for all four channels, selected or not, passing
            ' AfterEatDataIndex and then BeforeEatDataIndex as the final argument; Afs is shared
            ' across calls just as fs is.
            For z = 0 To 3
                Dim ts1(pSignal.GetLength(1)) As Single
                For i = 0 To pSignal.GetLength(1) - 1 '生成一个新的波形
                    ts1(i) = pSignal(z, i)
                Next

                Select Case z + 1
                    Case 1
                        Call instclsPublic.GetDspSignal(ts1, AfterEatDataIndex, Afds, Afs, max_data, min_data, BeforeEatDataIndex)
                    Case 2
                        Call instclsPublic.GetDspSignal(ts1, AfterEatDataIndex, Afds2, Afs, max_data, min_data, BeforeEatDataIndex)
                    Case 3
                        Call instclsPublic.GetDspSignal(ts1, AfterEatDataIndex, Afds3, Afs, max_data, min_data, BeforeEatDataIndex)
                    Case 4
                        Call instclsPublic.GetDspSignal(ts1, AfterEatDataIndex, Afds4, Afs, max_data, min_data, BeforeEatDataIndex)
                End Select
            Next

            ' Apoint comes from the after-meal axis but also indexes fs and the fds..fds4 of the
            ' selected channels, so the before-meal spectra must have at least as many points.
            Dim Apoint = Afs.Length

            ' The peaks start at 0, so a channel with no positive power in the 1–5 cpm band, or a
            ' channel not selected for sampling before the meal, keeps 0 for both power and frequency.
            BeforeEat_cpm(0) = 0 : BeforeEat_cpm(1) = 0 : BeforeEat_cpm(2) = 0 : BeforeEat_cpm(3) = 0
            BeforeEat_ds(0) = 0 : BeforeEat_ds(1) = 0 : BeforeEat_ds(2) = 0 : BeforeEat_ds(3) = 0
            AfterEat_cpm(0) = 0 : AfterEat_cpm(1) = 0 : AfterEat_cpm(2) = 0 : AfterEat_cpm(3) = 0

            AfterEat_ds(0) = 0 : AfterEat_ds(1) = 0 : AfterEat_ds(2) = 0 : AfterEat_ds(3) = 0


            ' Both bands are tested at the same index k, with the axis value times 60 giving cpm
            ' and a band of 1 to 5 inclusive. For example, 0.05 gives 3 cpm and is considered,
            ' while 0.1 gives 6 and is skipped. Only a strictly greater value replaces the peak,
            ' so on a tie the first frequency found wins.
            For k = 0 To Apoint - 1
                If fs(k) * 60 >= 1 And fs(k) * 60 <= 5 Then
                    '1通道
                    If bChannelSelectedSample(0) AndAlso BeforeEat_ds(0) < fds(k) Then
                        BeforeEat_ds(0) = fds(k)
                        BeforeEat_cpm(0) = fs(k) * 60 '周期转成cpm

                    End If
                    '2通道
                    If bChannelSelectedSample(1) AndAlso BeforeEat_ds(1) < fds2(k) Then
                        BeforeEat_ds(1) = fds2(k)
                        BeforeEat_cpm(1) = fs(k) * 60

                    End If
                    If bChannelSelectedSample(2) AndAlso BeforeEat_ds(2) < fds3(k) Then
                        BeforeEat_ds(2) = fds3(k)
                        BeforeEat_cpm(2) = fs(k) * 60

                    End If
                    If bChannelSelectedSample(3) AndAlso BeforeEat_ds(3) < fds4(k) Then
                        BeforeEat_ds(3) = fds4(k)
                        BeforeEat_cpm(3) = fs(k) * 60

                    End If

                End If
                If Afs(k) * 60 >= 1 And Afs(k) * 60 <= 5 Then
                    '1通道
                    If AfterEat_ds(0) < Afds(k) Then
                        AfterEat_ds(0) = Afds(k)
                        AfterEat_cpm(0) = Afs(k) * 60
                    End If
                    '2通道
                    If AfterEat_ds(1) < Afds2(k) Then
                        AfterEat_ds(1) = Afds2(k)
                        AfterEat_cpm(1) = Afs(k) * 60
                    End If
                    If AfterEat_ds(2) < Afds3(k) Then
                        AfterEat_ds(2) = Afds3(k)
                        AfterEat_cpm(2) = Afs(k) * 60
                    End If

                    If AfterEat_ds(3) < Afds4(k) Then
                        AfterEat_ds(3) = Afds4(k)
                        AfterEat_cpm(3) = Afs(k) * 60
                    End If

                End If


            Next
            '------------------------------------------------
            BeforeEat_ds(0) = CLng(BeforeEat_ds(0) * 100) / 100
            BeforeEat_ds(1) = CLng(BeforeEat_ds(1) * 100) / 100
            BeforeEat_ds(2) = CLng(BeforeEat_ds(2) * 100) / 100
            BeforeEat_ds(3) = CLng(BeforeEat_ds(3) * 100) / 100

            BeforeEat_cpm(0) = CLng(BeforeEat_cpm(0) * 100) / 100
            BeforeEat_cpm(1) = CLng(BeforeEat_cpm(1) * 100) / 100 '都保留2位数
            BeforeEat_cpm(2) = CLng(BeforeEat_cpm(2) * 100) / 100
            BeforeEat_cpm(3) = CLng(BeforeEat_cpm(3) * 100) / 100

            AfterEat_ds(0) = CLng(AfterEat_ds(0) * 100) / 100
            AfterEat_ds(1) = CLng(AfterEat_ds(1) * 100) / 100   '都保留2位数
            AfterEat_ds(2) = CLng(AfterEat_ds(2) * 100) / 100
            AfterEat_ds(3) = CLng(AfterEat_ds(3) * 100) / 100

            AfterEat_cpm(0) = CLng(AfterEat_cpm(0) * 100) / 100
            AfterEat_cpm(1) = CLng(AfterEat_cpm(1) * 100) / 100 '都保留2位数
            AfterEat_cpm(2) = CLng(AfterEat_cpm(2) * 100) / 100
            AfterEat_cpm(3) = CLng(AfterEat_cpm(3) * 100) / 100
        End If
    End Function

End Class

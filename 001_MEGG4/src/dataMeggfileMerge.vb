Imports System.IO
Imports System.Math
''' <summary>
''' Holds the read and save steps of the merge. Readfile_data fills the caller's arrays and shared
''' fields, and FSavefile writes shared fields such as r_ID and r_name, which each read overwrites,
''' so the last file read supplies the saved header.
''' </summary>
Public Class dataMeggfileMerge
    '-------------------------------------------------------------------------------
    '*** 读取原始胃电数据***
    Public Function Readfile_data(ByRef d1() As Single, ByRef d2() As Single, ByRef d3() As Single, ByRef d4() As Single,
                                  ByRef dlength As Integer, ByRef type As String) As Boolean
        '*** 初始化文件路径
        Dim fileDialog As New OpenFileDialog
        Dim mystream As Stream
        Dim filename As String
        Dim strarr() As String
        Dim lastindex As Integer
        Dim filetype As String
        fileDialog.InitialDirectory = Application.StartupPath & "\FileDat" '返回当前程序所在目录，即程序数据目缺省录

        fileDialog.Filter = "egg files (*.egg)|*.egg|All files (*.*)|*.*" '设置文件类型
        ' FilterIndex is 1-based, so 2 preselects "All files (*.*)" rather than the egg filter.
        fileDialog.FilterIndex = 2
        fileDialog.RestoreDirectory = True

        If fileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            mystream = fileDialog.OpenFile() '打开文件
            filename = fileDialog.FileName
            strarr = Split(filename, "\")
            lastindex = strarr.Length - 1
        Else
            ' Cancelling leaves the function without assigning a result, so the caller receives
            ' False and no shared field has been touched yet.
            Exit Function
        End If

        ' The form prints this shared path after a successful read, and FSavefile later overwrites
        ' it with the merged file's path.
        OpenEggFilePath = fileDialog.FileName '所用文件的文件名 

        If Not (mystream Is Nothing) Then
            '文件流
            br = New BinaryReader(mystream)
            ' The Finally block closes the reader and stream on every exit from here. That
            ' includes the early Return False paths and any exception from a short or malformed
            ' file, which still propagates to the caller.
            Try

            ' The header is a fixed sequence of length-prefixed strings and numbers, so every
            ' field must be read in this order even when its value is thrown away, or all later
            ' reads go out of step.
            r_title = br.ReadString

            If r_title <> "Solmeno Inc EGEG-4(2010)" Then
                br.Close()
                mystream.Close()
                MsgBox("数据格式错误!")
                Return False
            End If

            r_version = br.ReadString '软件版本号
            r_ID = br.ReadString
            ' "餐前" routes the ID to the before-meal slot and any other type to the after-meal
            ' slot. The form compares the two before allowing a save.
            If type = "餐前" Then
                r_ID_before = r_ID
            Else
                r_ID_After = r_ID
            End If

            r_name = br.ReadString
            r_gender = br.ReadString
            r_age = br.ReadString
            r_bar = br.ReadString
            r_mariage = br.ReadString
            r_high = br.ReadString
            r_mainStatus = br.ReadString
            r_fz = br.ReadSingle
            ' The stored rate is read only to move the stream forward and is then replaced by 500.
            r_fz = 500  ''保证当前采样率为500HZ: add 2014 5-15  压缩时已经压缩到500HZ
            r_channels = br.ReadInt32

            For intloop = 0 To 3
                channel_apm(intloop) = br.ReadInt32
                ' A stored amplitude of zero is replaced by 3500.
                If channel_apm(intloop) = 0 Then
                    channel_apm(intloop) = 3500
                End If
            Next

            r_filter_type = br.ReadInt32
            r_filter_jie = br.ReadInt32
            r_filter_max = br.ReadInt32
            r_CDtime = br.ReadString '测量时间
            r_status = br.ReadBoolean

            If r_version >= "Version 1.3.0.3" Then
                r_IDNO = br.ReadString
            End If

            ' This is the sample count per channel, which sizes the arrays and bounds every data
            ' loop below.
            r_DisplayDataIndex = br.ReadInt32

            ' A count of 1200 or less returns False here, and the Finally block still closes the
            ' file.
            If r_DisplayDataIndex <= 1200 Then
                MessageBox.Show("该文件数据小于2分钟，无法分析", "警告...")
                Return False
            End If

            If r_version >= "Version 1.2.0.1" Then
                If type = "餐前" Then
                    BeforeEatDataIndex = br.ReadInt32
                    ' These files store a second integer after the eat index; it is read only to
                    ' keep the stream aligned.
                    br.ReadInt32()
                Else
                    AfterEatDataIndex = br.ReadInt32
                    br.ReadInt32()
                End If
            ElseIf type = "餐前" Then
                BeforeEatDataIndex = r_DisplayDataIndex
            Else
                AfterEatDataIndex = r_DisplayDataIndex
            End If

            If r_DisplayDataIndex < 1200 Then
                br.Close()
                mystream.Close()
                MsgBox("此文件数据丢失或小于2分钟!")
                Return False
            End If
            '导入胃电数据
            ReDim Preserve d1(r_DisplayDataIndex)
            ' ReDim sets the upper bound to the count, so each array has one slot more than the
            ' dlength returned. Preserve keeps any values already in the caller's array.
            ReDim Preserve d2(r_DisplayDataIndex)
            ReDim Preserve d3(r_DisplayDataIndex)
            ReDim Preserve d4(r_DisplayDataIndex)
            dlength = r_DisplayDataIndex
            Dim a As Single = 1000
            filetype = r_version

            ' Samples are interleaved as four singles per time step, channel 1 to 4. The scaling
            ' applied depends on the exact version string.
            Select Case filetype ''写入一个变化
                Case Trim("Version 1.0.0.0")

                    For intloop = 0 To r_DisplayDataIndex - 1
                        d1(intloop) = br.ReadSingle() * 1000 / r_channel_apm(0)
                        d2(intloop) = br.ReadSingle() * 1000 / r_channel_apm(1)
                        d3(intloop) = br.ReadSingle() * 1000 / r_channel_apm(2)
                        d4(intloop) = br.ReadSingle() * 1000 / r_channel_apm(3)
                    Next
                Case Trim("Version 1.0.0.1")

                    For intloop = 0 To r_DisplayDataIndex - 1

                        d1(intloop) = br.ReadSingle() * a
                        d2(intloop) = br.ReadSingle() * a
                        d3(intloop) = br.ReadSingle() * a
                        d4(intloop) = br.ReadSingle() * a
                    Next
                Case Trim("Version 1.0.0.1 a")

                    For intloop = 0 To r_DisplayDataIndex - 1

                        d1(intloop) = br.ReadSingle() * a
                        d2(intloop) = br.ReadSingle() * a
                        d3(intloop) = br.ReadSingle() * a
                        d4(intloop) = br.ReadSingle() * a
                    Next
                Case Trim("Version 1.1.0.1")

                    For intloop = 0 To r_DisplayDataIndex - 1

                        d1(intloop) = br.ReadSingle()
                        d2(intloop) = br.ReadSingle()
                        d3(intloop) = br.ReadSingle()
                        d4(intloop) = br.ReadSingle()
                    Next

                Case Trim("Version 1.2.0.1")
                    For intloop = 0 To r_DisplayDataIndex - 1
                        d1(intloop) = br.ReadSingle()
                        d2(intloop) = br.ReadSingle()
                        d3(intloop) = br.ReadSingle()
                        d4(intloop) = br.ReadSingle()
                    Next
                Case Trim("Version 1.3.0.0")
                    ' These two versions store one time step fewer, so the loop stops at N-2 and
                    ' index N-1 is not written here.
                    For intloop = 0 To r_DisplayDataIndex - 2
                        d1(intloop) = br.ReadSingle()
                        d2(intloop) = br.ReadSingle()
                        d3(intloop) = br.ReadSingle()
                        d4(intloop) = br.ReadSingle()
                    Next
                Case Trim("Version 1.3.0.1")
                    For intloop = 0 To r_DisplayDataIndex - 2
                        d1(intloop) = br.ReadSingle()
                        d2(intloop) = br.ReadSingle()
                        d3(intloop) = br.ReadSingle()
                        d4(intloop) = br.ReadSingle()
                    Next
                Case Else  '此版本可以为1.3.0.2,1.3.0.3,1.3.0.4
                    ' Any version string not matched above is read as N full time steps.
                    For intloop = 0 To r_DisplayDataIndex - 1
                        d1(intloop) = br.ReadSingle()
                        d2(intloop) = br.ReadSingle()
                        d3(intloop) = br.ReadSingle()
                        d4(intloop) = br.ReadSingle()
                    Next
            End Select
            '***保存事件点位置***

            Dim r_eventOffset As Integer
            ' Next come the number of per-sample event flags and then that many integers.
            r_eventOffset = br.ReadInt32


            If r_version >= "Version 1.2.0.1" Then
                If type = "餐前" Then
                    ' The position of each nonzero flag is appended to r_EatTime, which grows one
                    ' slot at a time; for example, flags 0,0,5,0,1 give r_EatTime = {2, 4}.
                    r_Eventeat_index = r_eventOffset
                    ReDim Preserve r_Event_eat(r_Eventeat_index)
                    Dim a1 As Integer = 0
                    For intIndex = 0 To r_Eventeat_index - 1
                        r_Event_eat(intIndex) = br.ReadInt32

                        If r_Event_eat(intIndex) <> 0 Then
                            ReDim Preserve r_EatTime(a1)
                            r_EatTime(a1) = intIndex
                            a1 = a1 + 1
                        End If
                    Next
                Else
                    ' After-meal recordings keep their flags and positions in the separate "2"
                    ' arrays, so the events of both recordings survive until the save.
                    r_Eventeat_index2 = r_eventOffset
                    ReDim Preserve r_Event_eat2(r_Eventeat_index2)
                    Dim a1 As Integer = 0
                    For intIndex = 0 To r_Eventeat_index2 - 1
                        r_Event_eat2(intIndex) = br.ReadInt32

                        If r_Event_eat2(intIndex) <> 0 Then
                            ReDim Preserve r_EatTime2(a1)
                            r_EatTime2(a1) = intIndex
                            a1 = a1 + 1
                        End If
                    Next
                End If
            Else
                r_Eventeat_index = r_eventOffset
                ReDim Preserve r_Event_eat(r_Eventeat_index)
                Dim a1 As Integer = 0
                For intIndex = 0 To r_Eventeat_index - 1
                    r_Event_eat(intIndex) = br.ReadInt32

                    If r_Event_eat(intIndex) <> 0 Then
                        ReDim Preserve r_EatTime(a1)
                        r_EatTime(a1) = intIndex
                        a1 = a1 + 1
                    End If
                Next
            End If

            filetype = Mid(r_version, r_version.Length)

            If filetype = "a" Then
                m_nFilterOrder = br.ReadInt32
                m_nWindowType = br.ReadInt32
                m_nFilterType = br.ReadInt32
                m_dblWh = br.ReadSingle
                m_dblWl = br.ReadSingle
            End If

            If r_version >= "Version 1.3.0.0" Then  '动态改变显示通道
                Dim str1 As String
                ' A channel marker string comes before the four selection flags; it is read but
                ' not kept.
                str1 = br.ReadString '保存通道的标志符 0000 
                For intloop = 0 To 3
                    bChannelSelectedSample(intloop) = br.ReadBoolean

                Next
            Else
                ' Older files have no selection flags, so all four channels are selected.
                For intloop = 0 To 3
                    bChannelSelectedSample(intloop) = True
                Next
            End If

            If r_version >= "Version 1.3.0.1" Then
                signal_type = br.ReadInt32
            End If

            ' Reaching here means every section for this version was read, and Finally still
            ' closes the file before True reaches the caller.
            Return True
            Finally
                br.Close()
                mystream.Close()
            End Try
        Else
            Return False
        End If
    End Function
    '--------------------------------------------------------------------
    '保存文件
    Public Function FSavefile() As Boolean
        Dim strFileName As String
        Dim strpath As String
        strpath = Application.StartupPath & "\FileDat"
        Dim clsdbfile As New clsPublic
        ' A fresh OptionID for each call gives each merge its own file name and study key.
        OptionID = clsdbfile.MakeOptionID  '保证一个操作生成一个文件
        '*** 生成文件
        strFileName = strpath & "\merge-" & FileNamePart(r_ID) & "-" & FileNamePart(r_name) & "-" & OptionID & ".egg"
        ' The name joins the FileDat folder, a "merge-" prefix, the ID, the name and OptionID.
        ' FileNamePart replaces characters the platform forbids, so an ID of "a:b" becomes "a_b".
        OpenEggFilePath = strFileName
        ' The file is written before any database work, so a later database error returns False
        ' with the merged file already on disk.
        clsdbfile.SaveFile(OpenEggFilePath, False, True)
        '*** 增加数据库

        Dim bSql As Boolean '病人库记录标识
        Dim strSql As String
        Dim ngsstate As Integer
        Try
            bSql = True
            ' The patient is looked up by r_ID. SqlText doubles quotes so that a value like a'b
            ' stays inside the literal.
            strSql = "select * from Patient where 病人编号='" & SqlText(r_ID) & "'"
            oleDbReader = clsdbfile.DataReader(oleDbConnection1, strSql)
            If Not oleDbReader.Read() Then  '新建一个病人库记录
                bSql = False
            End If
            oleDbReader.Close()

            Dim str1, str2 As String
            str1 = ""
            ngsstate = 0
            ' An empty age is stored as "0".
            If r_age = "" Then
                r_age = "0"
            End If

            str2 = "否"
            ' The infant flag becomes "是" only when "月龄" appears after the first character. For
            ' example, "6月龄" gives index 1, while an age that starts with the marker stays "否".
            If r_age.IndexOf("月龄") > 0 Then
                str2 = "是"
            End If

            ' A missing patient is inserted from the header of the last file read, with the birth
            ' date, address, contact, admission number and notes columns left empty.
            If bSql = False Then
                strSql = "insert into patient (病人编号,病人名称,性别,年龄,身高,体重,出生年月,婚否,住址,联系方式,主要症状,住院号,备注,是否婴幼儿) values('" & SqlText(r_ID) & "','" _
                    & SqlText(r_name) & "','" & SqlText(r_gender) & "','" & SqlText(r_age) & "','" & SqlText(r_high) & "','" & SqlText(r_bar) & "','" & str1 & "','" & SqlText(r_mariage) & "','','','" & SqlText(r_mainStatus) & "','','','" & str2 & "')"
                ngsstate = clsdbfile.DataExecuteNonQuery(oleDbConnection1, strSql) '向patient数据库写入操作
                MessageBox.Show("系统数据库中没有该病人信息，系统已自动添加该病人信息!", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            '*** 操作情况
            strSql = "select * from study where 操作编号='" & SqlText(OptionID) & "' and 病人编号='" & SqlText(p_ID) & "'"

            ' The study lookup matches OptionID and p_ID, and MergeRecord runs only when no such
            ' row exists.
            oleDbReader = clsdbfile.DataReader(oleDbConnection1, strSql)
            If Not oleDbReader.Read() Then  '新建一个病人库记录
                clsdbfile.MergeRecord()
            End If
            oleDbReader.Close()

        Catch ex As Exception
            ' Any exception in the database steps is shown to the user and turned into False.
            MessageBox.Show("数据保存出错！" & ex.Message.ToString, "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False

        End Try
        Return True


    End Function

    '单引号转义，用于SQL文本
    Private Function SqlText(ByVal value As String) As String
        ' Each single quote is doubled, so a'b becomes a''b and the value stays a single SQL
        ' string literal.
        Return Replace(value, "'", "''")
    End Function

    '文件名中不允许的字符替换为下划线
    Private Function FileNamePart(ByVal value As String) As String
        ' Nothing yields an empty part instead of an exception, so a missing ID or name still
        ' produces a usable file name.
        If value Is Nothing Then
            Return ""
        End If
        Dim chars() As Char = value.ToCharArray()
        Dim invalid() As Char = Path.GetInvalidFileNameChars()
        For i As Integer = 0 To chars.Length - 1
            ' Each character found in the platform's invalid file-name set is swapped for an
            ' underscore, and all other characters are kept.
            If Array.IndexOf(invalid, chars(i)) >= 0 Then
                chars(i) = "_"c
            End If
        Next
        Return New String(chars)
    End Function

    '------------------------------------------------

End Class

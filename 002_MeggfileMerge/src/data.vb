Imports System.IO
Public Class data
    ''' <summary>
    ''' Readfile_data lets the user pick a file, checks its title string, reads the header into
    ''' shared fields and fills d1 to d4 with one sample per channel for each time step. It returns
    ''' True only after the whole record is read. It returns False if the dialog is cancelled, the
    ''' title does not match or the record is too short. Field order must match what FSavefile
    ''' writes, because BinaryReader reads strictly in sequence.
    ''' </summary>
    Function Readfile_data(ByRef d1() As Single, ByRef d2() As Single, ByRef d3() As Single, ByRef d4() As Single, ByRef dlength As Integer, ByRef type As String) As Boolean
        Dim stm As Stream
        Dim OpenFileDialog1 As New OpenFileDialog
        OpenFileDialog1.InitialDirectory = Application.StartupPath & "\FileDat"
        OpenFileDialog1.Filter = "egg files (*.egg)|*.egg|All files (*.*)|*.*"
        ' Index 2 selects the second filter pair, so the dialog opens showing all files rather
        ' than only .egg files.
        OpenFileDialog1.FilterIndex = 2
        OpenFileDialog1.RestoreDirectory = True

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            stm = OpenFileDialog1.OpenFile()
            Dim s As String = OpenFileDialog1.FileName
            Dim ss As String() = Split(s, "\")
            Dim GetFileName As Integer = ss.Length - 1
        Else

            Return False
        End If
        OpenEggFilePath = OpenFileDialog1.FileName
        If Not (stm Is Nothing) Then

            ' Every exit inside the following Try, including the early returns, passes through the
            ' Finally block, which closes the reader and the stream.
            br = New BinaryReader(stm)
            Try

            ' ReadString reads the length-prefixed strings that BinaryWriter.Write(String)
            ' produces in FSavefile.
            r_title = br.ReadString

            If r_title <> "Solmeno Inc EGEG-4(2010)" Then

                br.Close()
                stm.Close()
                MsgBox("不是迈达数据!")
                Return False
            End If
            r_version = br.ReadString
            r_ID = br.ReadString
            ' The type argument decides which ID slot receives r_ID, so a before-meal file and an
            ' after-meal file can be loaded in turn without overwriting each other's ID.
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
            ' The stored rate is read only to advance the stream past it, then replaced with 500.
            r_fz = 500
            r_channels = br.ReadInt32
            For i = 0 To 3
                channel_apm(i) = br.ReadInt32
                ' A stored amplitude of zero is replaced with 3500.
                If channel_apm(i) = 0 Then

                    channel_apm(i) = 3500

                End If
            Next
            r_filter_type = br.ReadInt32
            r_filter_jie = br.ReadInt32
            r_filter_max = br.ReadInt32
            r_CDtime = br.ReadString
            r_status = br.ReadBoolean
            r_DisplayDataIndex = br.ReadInt32

            ' r_DisplayDataIndex is the sample count per channel, and only records with more than
            ' 1200 samples are accepted.
            If r_DisplayDataIndex <= 1200 Then
                br.Close()
                stm.Close()
                MessageBox.Show("该文件数据小于2分钟，无法分析", "警告...")
                Return False
            End If

            ' Only this version stores the before/after split. Example: if the total is 3000,
            ' before is 2000 and after is 1500, after is clamped to 1000. Other versions treat the
            ' whole record as before-meal.
            If r_version = "Version 1.2.0.1" Then
                BeforeEatDataIndex = br.ReadInt32
                AfterEatDataIndex = br.ReadInt32

                If r_DisplayDataIndex < BeforeEatDataIndex + AfterEatDataIndex Then
                    AfterEatDataIndex = r_DisplayDataIndex - BeforeEatDataIndex

                End If
            Else

                BeforeEatDataIndex = r_DisplayDataIndex
            End If
            If r_DisplayDataIndex < 1200 Then '2分钟
                br.Close()
                stm.Close()
                MsgBox("此文件数据丢失或小于2分钟!")

                Return False
            End If
            ' The upper bound equals the count, so each array has one spare slot. dlength returns
            ' the count itself.
            ReDim Preserve d1(r_DisplayDataIndex), d2(r_DisplayDataIndex), d3(r_DisplayDataIndex), d4(r_DisplayDataIndex)
            dlength = r_DisplayDataIndex
            Dim m_fi As Single = 1000.0
            Dim j1 As Integer

            Select Case r_version
                Case Trim("Version 1.0.0.0")
                    For j1 = 0 To r_DisplayDataIndex - 1
                        d1(j1) = br.ReadSingle * 1000 / r_channel_apm(0)
                        d2(j1) = br.ReadSingle * 1000 / r_channel_apm(1)
                        d3(j1) = br.ReadSingle * 1000 / r_channel_apm(2)
                        d4(j1) = br.ReadSingle * 1000 / r_channel_apm(3)
                    Next
                Case Trim("Version 1.0.0.1")
                    For j1 = 0 To r_DisplayDataIndex - 1
                        d1(j1) = br.ReadSingle * m_fi
                        d2(j1) = br.ReadSingle * m_fi
                        d3(j1) = br.ReadSingle * m_fi
                        d4(j1) = br.ReadSingle * m_fi
                    Next
                Case Trim("Version 1.0.0.1 a")
                    For j1 = 0 To r_DisplayDataIndex - 1
                        d1(j1) = br.ReadSingle * m_fi
                        d2(j1) = br.ReadSingle * m_fi
                        d3(j1) = br.ReadSingle * m_fi
                        d4(j1) = br.ReadSingle * m_fi
                    Next
                Case Trim("Version 1.1.0.1")
                    For j1 = 0 To r_DisplayDataIndex - 1
                        d1(j1) = br.ReadSingle
                        d2(j1) = br.ReadSingle
                        d3(j1) = br.ReadSingle
                        d4(j1) = br.ReadSingle
                    Next
                Case Trim("Version 1.2.0.1")
                    For j1 = 0 To r_DisplayDataIndex - 1
                        d1(j1) = br.ReadSingle
                        d2(j1) = br.ReadSingle
                        d3(j1) = br.ReadSingle
                        d4(j1) = br.ReadSingle
                    Next
                Case Trim("Version 1.3.0.0")
                    For j1 = 0 To r_DisplayDataIndex - 1
                        d1(j1) = br.ReadSingle
                        d2(j1) = br.ReadSingle
                        d3(j1) = br.ReadSingle
                        d4(j1) = br.ReadSingle
                    Next
                Case Else
                    For j1 = 0 To r_DisplayDataIndex - 1
                        d1(j1) = br.ReadSingle
                        d2(j1) = br.ReadSingle
                        d3(j1) = br.ReadSingle
                        d4(j1) = br.ReadSingle
                    Next
            End Select

            ' The event table is a count followed by that many Int32 flags. The index of each
            ' nonzero flag is appended to r_EatTime. Example: flags 0,0,5,0,1 give r_EatTime =
            ' {2,4}. If no flag is nonzero, r_EatTime is left as it was.
            r_Eventeat_index = br.ReadInt32

            ReDim Preserve r_Event_eat(r_Eventeat_index)
            Dim tx1 As Integer = 0
            For j1 = 0 To r_Eventeat_index - 1
                r_Event_eat(j1) = br.ReadInt32
                If r_Event_eat(j1) <> 0 Then
                    ReDim Preserve r_EatTime(tx1)
                    r_EatTime(tx1) = j1
                    tx1 += 1
                End If
            Next
            r_Eventeat_index = 0
            Dim version_last As String
            ' Mid with a start equal to the length returns the last character. Versions ending in
            ' "a" carry five filter settings after the event table.
            version_last = Mid(r_version, r_version.Length)

            If version_last = "a" Then
                m_nFilterOrder = br.ReadInt32
                m_nWindowType = br.ReadInt32
                m_nFilterType = br.ReadInt32
                m_dblWh = br.ReadSingle
                m_dblWl = br.ReadSingle
            End If
            Return True
            Finally
                br.Close()
                stm.Close()
            End Try
        Else
            Return False
        End If


    End Function

    Function FSavefile() As Boolean

        Dim SaveFileDialog1 As SaveFileDialog

        SaveFileDialog1 = New SaveFileDialog()

        SaveFileDialog1.Filter = "egg files (*.egg)|*.egg|All files (*.*)|*.*"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.RestoreDirectory = True
        SaveFileDialog1.InitialDirectory = Application.StartupPath & "\FileDat"
        SaveFileDialog1.FileName = ""

        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim strFileName As String = SaveFileDialog1.FileName
            ' FileMode.Create replaces any existing file of the same name.
            Dim fs As Stream = New FileStream(strFileName, FileMode.Create)
            Dim bw As BinaryWriter = New BinaryWriter(fs)
            Try


                bw.Write("Solmeno Inc EGEG-4(2010)")
                bw.Write("Version 1.2.0.1")
                bw.Write(r_ID)
                bw.Write(r_name)
                bw.Write(r_gender)
                bw.Write(r_age)
                bw.Write(r_bar)
                bw.Write(r_mariage)
                bw.Write(r_high)
                bw.Write(r_mainStatus)
                bw.Write(r_fz)
                bw.Write(r_channels)
                For i = 0 To 3
                    bw.Write(r_channel_apm(i))
                Next
                bw.Write(r_filter_type)
                bw.Write(r_filter_jie)
                bw.Write(r_filter_max)
                bw.Write(r_CDtime)
                ' This local hides any shared r_status, so the status written is always True.
                Dim r_status As Boolean = True
                bw.Write(r_status)
                ' The shared r_DisplayDataIndex is overwritten with the merged total, so it no
                ' longer reflects the last file read.
                r_DisplayDataIndex = lLength1 + lLength2
                bw.Write(r_DisplayDataIndex)
                bw.Write(lLength1)
                bw.Write(lLength2)
                ' The first recording's samples come first, then the second's, each interleaved
                ' four channels per step. This matches the read loop, with the split point at
                ' lLength1.
                For i = 0 To lLength1 - 1
                    bw.Write(d1(i))
                    bw.Write(d2(i))
                    bw.Write(d3(i))
                    bw.Write(d4(i))
                Next
                For i = 0 To lLength2 - 1
                    bw.Write(d12(i))
                    bw.Write(d22(i))
                    bw.Write(d32(i))
                    bw.Write(d42(i))
                Next

                ' The event count is followed by that many flags, mirroring the read loop in
                ' Readfile_data.
                bw.Write(r_Eventeat_index)
                For i = 0 To r_Eventeat_index - 1
                    bw.Write(r_Event_eat(i))
                Next

                bw.Write(m_nFilterOrder)
                bw.Write(m_nWindowType)
                bw.Write(m_nFilterType)
                bw.Write(m_dblWh)
                bw.Write(m_dblWl)

                MsgBox("文件保存成功！")
                Return True


            Catch ex As Exception

                ' Any write failure shows the error message and returns False. Finally still
                ' closes the writer, which also closes the underlying FileStream.
                MsgBox("文件保存出错！")
                Return False
            Finally

                bw.Close()
            End Try
        End If
    End Function
End Class

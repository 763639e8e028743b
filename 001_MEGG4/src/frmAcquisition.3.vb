' Polls a USB device through the FT_ functions for pressure samples and draws stored waveforms on
' a form. GetPressureData connects when LinkDeviceOK is False, and otherwise sends one 8-byte
' request, appends the reply to the dataCache ring, cuts 73-byte frames out of it and decodes four
' scaled channels into tmpData at tmpCount. The ring is tracked by two growing counters,
' dataCacheLength (bytes written) and readDataCacheLength (bytes consumed), and lastDataTime
' records the last valid frame for a 15-second no-data pause. TimeView_Tick redraws through
' WaveDrawPic and refreshes the status labels. StaticDisplay_wave draws one page or one compressed
' run of r_DisplayData or pSignal, together with the cursor readouts, the selection band and the
' meal marker.
Option Explicit On
Imports System.Threading


Partial Public Class frmAcquisition
    Inherits System.Windows.Forms.Form

 
#Region "成员变量定义"







#End Region

#Region "自定义函数"

    ''' <summary>
    ''' Each call does exactly one of two things, connect or poll, chosen by LinkDeviceOK. A failed
    ''' write clears LinkDeviceOK, so the next call tries to reconnect. Decoded samples build up in
    ''' tmpData, and tmpCount advances by one per sample.
    ''' </summary>
    Public Sub GetPressureData()
        '/**
        '* sendbuff为包头包尾7个取0
        '* 包头 85 85 04 00 YY XX 输出1。输出0为 85 85 04 04 YY XX
        '* 包尾 AA AA
        '* YY 为命令
        '* XX 为命令的校验和
        '*/
        '

        ' 其中 08 表示有8个通道的数据
        '85 85 04 00 08 f8 78 F5 E7 0A 41 F5 B6 0A 1F F5 A7 0A 13 F5 9D 0A 02 F5 90 0A 67 F5 84 0A 65 F5 AF 0A 2B AA AA
        Dim dataReadLen As Integer
        ' The request is 8 bytes: header bytes &H55 &H55 &H04, three zero bytes, then trailer &HAA
        ' &HAA. Byte 3 is &H00 here, while a reply frame must carry &H04 in that position.
        Dim sendBuffer(7) As Byte
        Dim readBuffer(2000) As Byte
        sendBuffer(0) = &H55
        sendBuffer(1) = &H55
        sendBuffer(2) = &H4
        sendBuffer(3) = &H0
        sendBuffer(4) = &H0
        sendBuffer(5) = &H0
        sendBuffer(6) = &HAA
        sendBuffer(7) = &HAA

        ' One reply frame is 9 * 8 + 1 = 73 bytes, held at indexes 0 to 72: a 7-byte header, up to
        ' 64 data bytes and the 2-byte trailer at 71 and 72.
        Dim getBuffer(72) As Byte
        Dim start As Boolean = False
        Dim start_error As Boolean = False

        Dim txrdy As Integer = 10
        Dim rxrdy As Integer = 10

        Dim Event_ As Integer = 11
        Dim real_statu As String = ""
        Dim ftStatus As FT_STATUS
        Try
            Dim FT_ReadBytes As Integer
            Dim FT_WriteBytes As Integer
            If LinkDeviceOK = True Then
                ' A DateTime cannot be Nothing, so Nothing compares equal to its default value.
                ' The first poll therefore only starts the clock.
                If Not lastDataTime = Nothing Then
                    Dim nowDateTime As DateTime = Date.Now
                    Dim dateDiffSeconds As Integer = DateDiff("s", lastDataTime, nowDateTime)
                    ' bShowingWaveError is set before the modal box and cleared after it, so a
                    ' call that arrives while the box is open does not show a second message. The
                    ' timeout is 15 whole seconds without a valid frame.
                    If Not bShowingWaveError And dateDiffSeconds > 15 Then
                        bShowingWaveError = True
                        '2016/03/02 USB判断异常

                        tspbtnActiveX(tspbtnPause)
                        MsgBox("未采集到数据已暂停，请检查设备是否已开启并连接")
                        bShowingWaveError = False
                    End If
                Else
                    lastDataTime = DateTime.Now
                End If

                ' Draining happens only while the ring is empty, that is before any bytes have
                ' been cached, so old bytes do not shift the first frame.
                If dataCacheLength = 0 Then
                    FT_GetStatus(FT_Handle, txrdy, rxrdy, Event_)

                    ' Before the first request, stale input is drained, but only when more than 73
                    ' bytes are waiting. The count read into txrdy, limited to the size of
                    ' readBuffer, is passed to FT_Read as the byte count.
                    If txrdy > 9 * 8 + 1 Then
                        FT_Read(FT_Handle, readBuffer, Math.Min(txrdy, readBuffer.Length), FT_ReadBytes)
                    End If
                End If

                ' The 10 ms pause and the status query before the read give the device time to
                ' answer. Whatever count FT_GetStatus then reports, capped at 2001, is read in one
                ' call.
                Thread.Sleep(10)
                ftStatus = FT_Write(FT_Handle, sendBuffer, 8, 8)
                If ftStatus = FT_STATUS.FT_OK Then
                    FT_GetStatus(FT_Handle, txrdy, rxrdy, Event_)
                    ftStatus = FT_Read(FT_Handle, readBuffer, Math.Min(txrdy, readBuffer.Length), FT_ReadBytes)
                    If FT_ReadBytes > 0 Then
                        For i As Integer = 0 To FT_ReadBytes - 1
                            ' dataCacheLength only grows. The modulo wraps the physical position,
                            ' so writing can overwrite bytes that readDataCacheLength has not
                            ' reached if more than dataCache.Length bytes are pending.
                            dataCache((dataCacheLength + i) Mod dataCache.Length) = readBuffer(i)
                        Next
                        dataCacheLength = dataCacheLength + FT_ReadBytes
                    End If

                    ' Fewer than 73 unconsumed bytes means no whole frame yet. The partial frame
                    ' stays in the ring for the next call.
                    If dataCacheLength - readDataCacheLength < 9 * 8 + 1 Then
                        Return
                    End If

                    ' Each loop pass copies 73 bytes from the read position, wrapping through the
                    ' ring, and checks the header and trailer.
                    While dataCacheLength - readDataCacheLength >= 9 * 8 + 1
                        lastDataTime = DateTime.Now
                        Dim i As Integer
                        Dim cachePos As Long
                        For i = 0 To 9 * 8
                            cachePos = (readDataCacheLength + i) Mod dataCache.Length
                            getBuffer(i) = dataCache(cachePos)
                        Next
                        ' On a match the read position jumps a whole frame. On a mismatch it moves
                        ' one byte and the call returns, so the stream resynchronizes one byte per
                        ' poll until a header lines up.
                        If getBuffer(0) = &H55 And getBuffer(1) = &H55 And getBuffer(2) = &H4 And getBuffer(3) = &H4 And getBuffer(71) = &HAA And getBuffer(72) = &HAA Then
                            start_error = False
                            If readDataCacheLength <= dataCacheLength - (9 * 8 + 1) Then
                                readDataCacheLength += 9 * 8 + 1
                            End If
                            tspError.Text = "硬件传输数据正常!"
                        Else
                            start_error = True
                            If readDataCacheLength < dataCacheLength Then
                                readDataCacheLength += 1
                            End If
                            tspError.Text = "硬件传输数据错误!"
                            Return

                        End If
                        If ftStatus = FT_STATUS.FT_OK Then
                            ''8通道 设置 每8个字节为一个采样点数据,9个一组，向下取整有3组
                            Dim dataLenXZ As Integer
                            ' Byte 4 gives the count of segments, byte 5 the index of the segment
                            ' in this frame, and byte 6 the data byte count. Samples are decoded
                            ' only in the pass where j equals byte 5, so a frame whose byte 5 is
                            ' not below byte 4 yields nothing.
                            dataLenXZ = getBuffer(4) '计算有几个8字节段
                            For j As Integer = 0 To dataLenXZ - 1
                                If ftStatus = FT_STATUS.FT_OK Then

                                    If getBuffer(5) = j And getBuffer(6) >= 8 Then

                                        ' Each sample takes 8 bytes, two big-endian bytes for each
                                        ' of four channels. With byte 6 = 64 this gives 8 samples
                                        ' filling bytes 7 to 70, which ends just before the
                                        ' trailer.
                                        For x As Integer = 0 To getBuffer(6) \ 8 - 1
                                            Try
                                                ' When tmpCount reaches the column count, tmpData
                                                ' doubles its columns and keeps its contents, so
                                                ' there is always room for the next sample.
                                                If tmpCount >= tmpData.GetLength(1) Then
                                                    ReDim Preserve tmpData(tmpData.GetUpperBound(0), 2 * tmpData.GetLength(1))
                                                End If
                                                ' The 16-bit value is centred on 32768. For example,
                                                ' bytes &H81 &H00 give 33024 - 32768 = 256, and 256
                                                ' * 59.921 / channel_apm(0) is then multiplied by
                                                ' Module1.signal_coefficient below.
                                                tmpData(0, tmpCount) = ((getBuffer(x * 8 + 7) * 256 + getBuffer(x * 8 + 8) - 32768) * 59.921) / channel_apm(0)
                                                tmpData(1, tmpCount) = ((getBuffer(x * 8 + 9) * 256 + getBuffer(x * 8 + 10) - 32768) * 59.921) / channel_apm(1)
                                                tmpData(2, tmpCount) = ((getBuffer(x * 8 + 11) * 256 + getBuffer(x * 8 + 12) - 32768) * 59.921) / channel_apm(2)
                                                tmpData(3, tmpCount) = ((getBuffer(x * 8 + 13) * 256 + getBuffer(x * 8 + 14) - 32768) * 59.921) / channel_apm(3)

                                                tmpData(0, tmpCount) = tmpData(0, tmpCount) * Module1.signal_coefficient
                                                tmpData(1, tmpCount) = tmpData(1, tmpCount) * Module1.signal_coefficient
                                                tmpData(2, tmpCount) = tmpData(2, tmpCount) * Module1.signal_coefficient
                                                tmpData(3, tmpCount) = tmpData(3, tmpCount) * Module1.signal_coefficient

                                            Catch ex As Exception
                                                ' A decode error stops the acquisition timer and
                                                ' leaves the sample loop for this frame. tmpCount is
                                                ' not advanced for the failed sample.
                                                TimeAcquisition.Enabled = False
                                                MessageBox.Show(ex.Message.ToString(), "GetPressureData2_Error", _
                                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                                                Exit For
                                            End Try
                                            tmpCount += 1
                                        Next
                                    End If
                                End If

                            Next

                            ' After the first valid frame, both counters and tmpCount go back to
                            ' zero. That drops the rest of the ring and lets the next sample
                            ' overwrite the first one. The loop then ends, because zero bytes are
                            ' pending.
                            If bFirstGetData Then
                                tmpCount = 0
                                bFirstGetData = False
                                readDataCacheLength = 0
                                dataCacheLength = 0
                            End If
                        End If

                    End While

                Else
                    LinkDeviceOK = False
                End If
            Else
                ' Reconnection makes at most two attempts, 20 ms apart. On success it resets the
                ' device and sets 50 ms read and write timeouts before polling resumes on a later
                ' call.
                For i As Integer = 0 To 1
                    If Linkdevice_FT245R() = True Then
                        Call FT_ResetDevice(FT_Handle)
                        Call FT_SetTimeouts(FT_Handle, 50, 50)

                        LinkDeviceOK = True
                        Exit For
                    Else
                        Thread.Sleep(20)
                    End If
                Next
            End If
        Catch ex As Exception
            ' Any other error stops the acquisition timer, so polling ends until something enables
            ' it again.
            TimeAcquisition.Enabled = False
            MessageBox.Show(ex.Message.ToString(), "GetPressureData_Error", _
            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region


    ''' <summary>
    ''' Redraws first, then shows the counters only while sampling. The relink label shows one less
    ''' than reLinkCount.
    ''' </summary>
    Private Sub TimeView_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimeView.Tick

        WaveDrawPic()

        If bSampling Then
            If Not reLinkCount <= 0 Then
                lblReLinkCount.Text = "重启USB：" + (reLinkCount - 1).ToString
            End If
            If Not reStartCount <= 0 Then
                lblReStartCount.Text = "模拟插拔USB：" + (reStartCount).ToString
            End If

        End If

        If Not Module1.LinkDeviceOK Then
            tspError.Text = "硬件传输数据异常!"
        End If

    End Sub
    ''' <summary>
    ''' Draws only when more than 100 samples are loaded, and otherwise shows a data-loss message.
    ''' bCompress_line picks a continuous run from k, while the page mode shows a window of add
    ''' samples starting near x_start. Every drawing error is caught and stops TimeView, so
    ''' redrawing stops without a message.
    ''' </summary>
    Private Sub StaticDisplay_wave(ByVal gg As Graphics, ByVal x_start As Integer)

        Try

            Dim l As Single
            Dim k As Integer
            Dim jj As Integer
            Dim i As Integer
            Dim i_end As Integer
            Dim add As Integer

            If (r_DisplayDataIndex) > 100 Then
                If bCompress_line Then

                    ' Both modes leave a 50-pixel left margin, and x = 50 is where the first
                    ' sample is drawn.
                    l = 50

                    ' k is still 0 here, so without filtering the run covers indexes 0 to
                    ' r_DisplayDataIndex - 2. Each segment joins sample i to sample i + 1, and l
                    ' advances by the current add_x.
                    i_end = k + r_DisplayDataIndex - 1


                    If bFilter Then
                        ' Filtered data is valid only after 60 * fz samples, so drawing starts
                        ' there. The end index is clamped to the last loaded sample.
                        k = (60 * fz)
                        i_end = k + r_DisplayDataIndex - 1 '最后滤波截取2s

                        If (i_end > r_DisplayDataIndex - 1) Then
                            i_end = r_DisplayDataIndex - 1
                        End If
                    End If
                    For i = k To i_end - 1
                        If bFilter Then
                            If bChannelSelectedSample(0) Then
                                gg.DrawLine(pen_wave(1), l, (chan_h * 0.5F - (pSignal(0, i) * ampY(0))), (l + add_x), (chan_h * 0.5F - (pSignal(0, i + 1) * ampY(0))))

                                If pTag(0, i) = 3 Then
                                    '如果数据被标识为删除，则突出显示
                                    gg.DrawEllipse(Pens.DarkBlue, New Rectangle(l - 2, chan_h * 0.5 - (pSignal(0, i) * ampY(0)) - 2, 4, 4))
                                End If
                            End If
                            If bChannelSelectedSample(1) Then
                                gg.DrawLine(pen_wave(0), l, (chan_h * 1.5F - (pSignal(1, i) * ampY(0))), (l + add_x), (chan_h * 1.5F - (pSignal(1, i + 1) * ampY(0))))

                                If pTag(1, i) = 3 Then
                                    '如果数据被标识为删除，则突出显示
                                    gg.DrawEllipse(Pens.DarkBlue, New Rectangle(l - 2, chan_h * 1.5 - (pSignal(1, i) * ampY(0)) - 2, 4, 4))
                                End If
                            End If
                            If bChannelSelectedSample(2) Then
                                gg.DrawLine(pen_wave(3), l, (chan_h * 2.5F - (pSignal(2, i) * ampY(0))), (l + add_x), (chan_h * 2.5F - (pSignal(2, i + 1) * ampY(0))))
                                If pTag(2, i) = 3 Then
                                    '如果数据被标识为删除，则突出显示
                                    gg.DrawEllipse(Pens.DarkBlue, New Rectangle(l - 2, chan_h * 2.5 - (pSignal(2, i) * ampY(0)) - 2, 4, 4))
                                End If
                            End If
                            If bChannelSelectedSample(3) Then
                                gg.DrawLine(pen_wave(2), l, (chan_h * 3.5F - (pSignal(3, i) * ampY(0))), (l + add_x), (chan_h * 3.5F - (pSignal(3, i + 1) * ampY(0))))

                                If pTag(3, i) = 3 Then
                                    '如果数据被标识为删除，则突出显示
                                    gg.DrawEllipse(Pens.DarkBlue, New Rectangle(l - 2, chan_h * 3.5 - (pSignal(3, i) * ampY(0)) - 2, 4, 4))
                                End If
                            End If

                        Else


                            If bChannelSelectedSample(0) Then
                                gg.DrawLine(pen_wave(0), l, (chan_h * 0.5F - (r_DisplayData(0, i) * ampY(0))), (l + add_x), (chan_h * 0.5F - (r_DisplayData(0, i + 1) * ampY(0))))
                            End If
                            If bChannelSelectedSample(1) Then
                                gg.DrawLine(pen_wave(1), l, (chan_h * 1.5F - (r_DisplayData(1, i) * ampY(0))), (l + add_x), (chan_h * 1.5F - (r_DisplayData(1, i + 1) * ampY(0))))
                            End If
                            If bChannelSelectedSample(2) Then
                                gg.DrawLine(pen_wave(2), l, (chan_h * 2.5F - (r_DisplayData(2, i) * ampY(0))), (l + add_x), (chan_h * 2.5F - (r_DisplayData(2, i + 1) * ampY(0))))
                            End If
                            If bChannelSelectedSample(3) Then
                                gg.DrawLine(pen_wave(3), l, (chan_h * 3.5F - (r_DisplayData(3, i) * ampY(0))), (l + add_x), (chan_h * 3.5F - (r_DisplayData(3, i + 1) * ampY(0))))
                            End If
                        End If


                        l = l + add_x


                    Next 'For i = k To i_end - 1

                Else

                    ' add_x is the pixel step per sample and add is the number of samples per
                    ' page. For example, a width of 1100 and display_page_time = 500 give add_x =
                    ' 1000 / 500 = 2 and add = 500.
                    add_x = (iWave_width - 100) / display_page_time
                    add = ((iWave_width - 100) / add_x)

                    jj = (r_DisplayDataIndex) Mod add

                    Dim start_index As Integer

                    ' If a full page from x_start would pass the end of the data, the window is
                    ' pinned to the last add samples. It is clamped to 0 when fewer samples exist.
                    If ((x_start + add) > r_DisplayDataIndex) Then
                        start_index = r_DisplayDataIndex - add
                    Else
                        start_index = x_start
                    End If

                    If start_index < 0 Then
                        start_index = 0
                    End If

                    psd_start = start_index

                    l = 50
                    Dim time_line As Integer
                    ' Time labels are drawn every sixth of a page. With display_page_time = 500,
                    ' time_line = 83, and labels fall at offsets 0, 83, 166, 249, 332, 415 and
                    ' 497.
                    time_line = display_page_time \ 6

                    i_end = start_index + add
                    If i_end > r_DisplayDataIndex Then
                        i_end = r_DisplayDataIndex
                    End If

                    If bFilter Then
                        Dim iLength As Integer
                        Dim tmpL As Integer

                        ' iLength ends up as the pSignal column count when any channel is
                        ' selected, and stays 0 otherwise. With 0, i_end becomes -1 and nothing is
                        ' drawn.
                        iLength = 0
                        For tmpL = 0 To 3
                            If bChannelSelectedSample(tmpL) Then
                                Select Case tmpL
                                    Case 0
                                        iLength = pSignal.GetLength(1)
                                    Case 1
                                        iLength = pSignal.GetLength(1)
                                    Case 2
                                        iLength = pSignal.GetLength(1)
                                    Case 3
                                        iLength = pSignal.GetLength(1)
                                End Select
                            End If

                        Next
                        If start_index < (60 * fz) Then
                            start_index = 60 * fz '第一次不够设置为最长滤波时间长度
                        End If


                        i_end = start_index + add - 1 '最后滤波截取2s

                        If (i_end > iLength - 1) Then
                            i_end = iLength - 1
                        End If
                    End If

                    For i = start_index To i_end - 1
                        jj = i_end
                        If bFilter Then
                            Dim tmpPSig_k As Integer
                            If bChannelSelectedSample(0) Then
                                ' In filtered mode each channel keeps its own lane,
                                ' ScaleZeroPos(channel), and the pens are paired 0↔1 and 2↔3
                                ' instead of by channel number.
                                gg.DrawLine(pen_wave(1), l, (ScaleZeroPos(0) - (pSignal(0, i) * ampY(0))), (l + add_x), (ScaleZeroPos(0) - (pSignal(0, i + 1) * ampY(0))))
                            End If
                            If bChannelSelectedSample(1) Then
                                gg.DrawLine(pen_wave(0), l, (ScaleZeroPos(1) - (pSignal(1, i) * ampY(1))), (l + add_x), (ScaleZeroPos(1) - (pSignal(1, i + 1) * ampY(1))))
                            End If
                            If bChannelSelectedSample(2) Then
                                gg.DrawLine(pen_wave(3), l, (ScaleZeroPos(2) - (pSignal(2, i) * ampY(2))), (l + add_x), (ScaleZeroPos(2) - (pSignal(2, i + 1) * ampY(2))))
                            End If
                            If bChannelSelectedSample(3) Then
                                gg.DrawLine(pen_wave(2), l, (ScaleZeroPos(3) - (pSignal(3, i) * ampY(3))), (l + add_x), (ScaleZeroPos(3) - (pSignal(3, i + 1) * ampY(3))))
                            End If

                        Else

                            Dim m As Integer
                            Dim n As Integer
                            ' In raw mode m counts only the selected channels, so the selected
                            ' channels are packed into lanes 0, 1, … in order while each keeps the
                            ' pen of its own channel number.
                            m = 0
                            For n = 0 To 3
                                If bChannelSelectedSample(n) Then
                                    gg.DrawLine(pen_wave(n), l, (ScaleZeroPos(m) - (r_DisplayData(n, i) * ampY(m))), (l + add_x), (ScaleZeroPos(m) - (r_DisplayData(n, i + 1) * ampY(m))))
                                    m += 1
                                End If

                            Next

                        End If

                        ' The cursor sample is the segment whose span l to l + add_x holds
                        ' Read_Line.X (l is a Single, so an exact match is rare).
                        If (Read_Line.X >= l And Read_Line.X < l + add_x And bReadLine) Then
                            line_readX = i + 1
                        End If

                        If i = start_index Or i = start_index + time_line Or i = start_index + time_line * 2 Or i = start_index + time_line * 3 Or i = start_index + time_line * 4 Or i = start_index + time_line * 5 Or i = start_index + time_line * 6 - 1 Then
                            Dim str As String
                            ' The label on the last drawn segment uses the time of its right-hand
                            ' sample.
                            If (i = i_end - 1) Then
                                str = DisplayTime_Mark(i + 1)
                            Else
                                str = DisplayTime_Mark(i)
                            End If

                            gg.DrawString(str.ToString, font_kedu, Brushes.Black, l - 20, iWave_high - 20)
                        End If


                        ' Meal labels are drawn at the top only when r_Eventeat_index is above 60,
                        ' and only for samples up to that index whose r_Event_eat entry is
                        ' non-zero.
                        If r_Eventeat_index > 60 Then
                            '划条进餐
                            If i <= r_Eventeat_index And r_Event_eat(i) <> 0 Then
                                gg.DrawString("进餐", font_kedu, Brushes.Black, l - 20, 0)
                            End If

                        End If
                        ' While playback runs, the readout follows the last sample of the page
                        ' instead of the cursor.
                        If TimerPlay.Enabled = True Then
                            line_readX = i_end
                        End If
                        l = l + add_x
                    Next
                    Me.instclsPublic.Pen_lineCircle(add_x, gg, iWave_width, iWave_high, pen_b)

                    If bReadLine And Not bInsertPostMark Then
                        gg.DrawLine(pen_dh, Read_Line.X, 0, Read_Line.X, iWave_high - 30)
                    End If

                    ' In insert mode the cursor is drawn in blue, and the sample under it becomes
                    ' lInsertIndex.
                    If bReadLine And bInsertPostMark Then
                        gg.DrawLine(Pens.Blue, Read_Line.X, 0, Read_Line.X, iWave_high - 30)
                        
                        lInsertIndex = line_readX 

                    End If
                    ' The numeric readouts for line_readX appear at the right edge, a quarter of
                    ' the way down each channel's lane.
                    If bFilter Then
                        If bChannelSelectedSample(0) Then
                            gg.DrawString(pSignal(0, line_readX), font_realData, Brushes.Red, iWave_width - 50, (chan_h * 0.25))
                        End If
                        If bChannelSelectedSample(1) Then
                            gg.DrawString(pSignal(1, line_readX), font_realData, Brushes.Red, iWave_width - 50, (chan_h * 1.25))
                        End If
                        If bChannelSelectedSample(2) Then
                            gg.DrawString(pSignal(2, line_readX), font_realData, Brushes.Red, iWave_width - 50, (chan_h * 2.25))
                        End If
                        If bChannelSelectedSample(3) Then
                            gg.DrawString(pSignal(3, line_readX), font_realData, Brushes.Red, iWave_width - 50, (chan_h * 3.25))
                        End If
                    Else

                        If bChannelSelectedSample(0) Then
                            gg.DrawString(r_DisplayData(0, line_readX), font_realData, Brushes.Red, iWave_width - 50, (chan_h * 0.25))
                        End If
                        If bChannelSelectedSample(1) Then
                            gg.DrawString(r_DisplayData(1, line_readX), font_realData, Brushes.Red, iWave_width - 50, (chan_h * 1.25))
                        End If
                        If bChannelSelectedSample(2) Then
                            gg.DrawString(r_DisplayData(2, line_readX), font_realData, Brushes.Red, iWave_width - 50, (chan_h * 2.25))
                        End If
                        If bChannelSelectedSample(3) Then
                            gg.DrawString(r_DisplayData(3, line_readX), font_realData, Brushes.Red, iWave_width - 50, (chan_h * 3.25))
                        End If
                    End If

                    Dim strTime As String
                    ' real_time is updated only when the cursor time is not "00:00", so the last
                    ' real time stays on screen otherwise.
                    strTime = DisplayTime_Mark(line_readX)
                    If Not (strTime = "00:00") Then
                        real_time = strTime

                    End If

                    gg.DrawString("[" + real_time + "]", font_realData, Brushes.Red, iWave_width - 50, 0)
                End If


                If bSingalSelect And PictureBox1.Cursor = Cursors.Cross And DeleteSingalNumber > 0 Then


                    ' Sample indexes map to pixels as (index - r_dataStart) * add_x + 50. For
                    ' example, index 1200 with r_dataStart = 1000 and add_x = 2 gives x = 450.
                    ' Both ends are then clamped to the plot area.
                    InstSingalselect.StartPoint.X = (DeleteSingalStartPosition - r_dataStart) * add_x + 50
                    InstSingalselect.EndPoint.X = (DeleteSingalEndPosition - r_dataStart) * add_x + 50

                    If InstSingalselect.StartPoint.X <= 50 Then
                        InstSingalselect.StartPoint.X = 51
                    End If

                    If InstSingalselect.EndPoint.X > (PictureBox1.Width - 50) Then
                        InstSingalselect.EndPoint.X = (PictureBox1.Width - 50)
                    End If

                    ' The band is filled only when it overlaps the plot area. A red frame is added
                    ' when a region is selected, and its pen is created once and reused.
                    If InstSingalselect.EndPoint.X > 50 And InstSingalselect.StartPoint.X < (PictureBox1.Width - 50) Then
                        gg.FillRectangle(bSelectBrush, New Rectangle(InstSingalselect.StartPoint.X, 0, Math.Abs(InstSingalselect.EndPoint.X - InstSingalselect.StartPoint.X), PictureBox1.Height))
                        gg.DrawLine(Pens.Blue, InstSingalselect.StartPoint.X, 10, InstSingalselect.EndPoint.X, 10)
                        If SingalRegionSelected Then
                            If pen_SRS Is Nothing Then
                                pen_SRS = New Pen(Color.Red, 3)
                            End If

                            gg.DrawRectangle(pen_SRS, New Rectangle(InstSingalselect.StartPoint.X, 1, Math.Abs(InstSingalselect.EndPoint.X - InstSingalselect.StartPoint.X), PictureBox1.Height - 3))
                        End If
                    End If


                End If
                ' The meal boundary is drawn only when both indexes are set. Inside the page it is
                ' a red line with "before" and "after" labels on either side. When it lies off the
                ' left edge only the "after" label shows, and when it lies off the right edge only
                ' the "before" label shows.
                If (BeforeEatDataIndex > 0 And AfterEatDataIndex > 0) Then

                    If ((BeforeEatDataIndex - r_dataStart) * add_x > 0 And ((BeforeEatDataIndex - r_dataStart) * add_x + 50) < PictureBox1.Width - 50) Then
                        gg.DrawLine(Pens.Red, ((BeforeEatDataIndex - r_dataStart) * add_x + 50), 0, ((BeforeEatDataIndex - r_dataStart) * add_x + 50), PictureBox1.Height)
                        gg.DrawString("餐前", font_realData, Brushes.Black, ((BeforeEatDataIndex - r_dataStart) * add_x) + 10, 10)
                        gg.DrawString("餐后", font_realData, Brushes.Black, ((BeforeEatDataIndex - r_dataStart) * add_x) + 55, 10)
                    End If
                    If ((BeforeEatDataIndex - r_dataStart) * add_x < 0) Then
                        gg.DrawString("餐后", font_realData, Brushes.Black, PictureBox1.Width - 100, 10)
                    End If

                    If ((BeforeEatDataIndex - r_dataStart) * add_x + 50 > PictureBox1.Width - 50) Then
                        gg.DrawString("餐前", font_realData, Brushes.Black, PictureBox1.Width - 100, 10)
                    End If
                End If

            Else
                MsgBox("部分数据丢失!")
            End If
        Catch ex As Exception

            TimeView.Enabled = False


        End Try


    End Sub

End Class

' Stand-in for the FTDI D2XX driver (FTD2XX.DLL) and the four-channel EGG recorder behind its
' FT245R USB chip. It declares the D2XX names that MEGG4 calls and behaves as one attached recorder.
'
' Settings: the environment variable EGG_DEVICE, read each time the program lists or opens the
' device (FT_ListDevices, FT_Open). It holds either the settings themselves or the path of a small
' text file that holds them:
'   (unset)                 one recorder, all four channels at 3 cycles/min, 200 uV
'   absent                  no recorder attached: FT_ListDevices counts 0, FT_Open fails
'   3,3,6,6                 signal frequency of channels 1..4 in cycles per minute
'   3,3,6,6;200,200,100,0   the same, then each channel's amplitude in uV (sine peak)
' A channel left out keeps 3 cycles/min and 200 uV. Amplitude 0 is a flat line, which the program
' reports as an electrode come off (mean absolute amplitude below its threshold).
'
' The recorder samples each channel at 10 Hz from the moment it is opened or reset. It answers
' each 8-byte request 55 55 04 00 00 00 AA AA with the samples taken since the last request (at
' most the last 32, older ones are lost), in 73-byte packets of up to 8 samples:
'   bytes 0-3   55 55 04 04
'   byte 4      number of packets in this reply (at least 1; a reply with no sample yet is one
'               packet with byte 6 = 0)
'   byte 5      number of this packet in the reply, 0 based
'   byte 6      sample bytes in this packet (8 per sample)
'   bytes 7-70  samples, each 8 bytes: channels 1..4, two bytes each, high byte first, value + 32768;
'               unused bytes are 0
'   bytes 71-72 AA AA
' A value is ADC counts of 59.921 uV after the recorder's amplifier. The gain is 3500 / 0.887, so
' that the program's decoding, counts * 59.921 / channel_apm * signal_coefficient, gives the signal
' in uV when channel_apm is 3500 (the amplification the file reader falls back to) and
' signal_coefficient is 0.887. Full scale is about +-497 uV; larger values are clipped.
Imports System.Diagnostics
Imports System.Globalization
Imports System.IO

Public Module FTD2XX

    Public Enum FT_STATUS As Integer
        FT_OK = 0
        FT_INVALID_HANDLE = 1
        FT_DEVICE_NOT_FOUND = 2
        FT_DEVICE_NOT_OPENED = 3
        FT_INVALID_PARAMETER = 6
    End Enum

    Public Const FT_LIST_NUMBER_ONLY As Integer = &H80000000

    Private Const SampleRate As Integer = 10          '每秒采样点数
    Private Const SamplesPerPacket As Integer = 8
    Private Const MaxBacklog As Integer = 32          '设备缓存的采样点数
    Private Const CountMicroVolt As Double = 59.921   'ADC每个计数的电压(uV)
    Private ReadOnly Gain As Double = 3500 / 0.887    '放大器增益
    Private ReadOnly Request() As Byte = {&H55, &H55, &H4, &H0, &H0, &H0, &HAA, &HAA}

    Private ReadOnly DeviceLock As New Object
    Private openHandle As Integer                     '0 为未打开
    Private lastHandle As Integer
    Private readTimeout As Integer
    Private cpm() As Double = {3, 3, 3, 3}
    Private amplitude() As Double = {200, 200, 200, 200}
    Private clock As Stopwatch
    Private sentSamples As Long
    Private ReadOnly requestBytes As New List(Of Byte)
    Private ReadOnly rxQueue As New Queue(Of Byte)

    ''' <summary>Reads EGG_DEVICE; returns False when the recorder is set absent.</summary>
    Private Function ReadSettings() As Boolean
        Dim text As String = Environment.GetEnvironmentVariable("EGG_DEVICE")
        If String.IsNullOrEmpty(text) Then text = ""
        If text <> "" AndAlso File.Exists(text) Then text = File.ReadAllText(text)
        text = text.Trim()
        If text.ToLowerInvariant() = "absent" Then Return False
        Dim f() As Double = {3, 3, 3, 3}
        Dim a() As Double = {200, 200, 200, 200}
        If text <> "" Then
            Dim parts() As String = text.Split(";"c)
            ParseValues(parts(0), f)
            If parts.Length > 1 Then ParseValues(parts(1), a)
        End If
        cpm = f
        amplitude = a
        Return True
    End Function

    Private Sub ParseValues(ByVal list As String, ByVal values() As Double)
        Dim items() As String = list.Split(","c)
        For i As Integer = 0 To Math.Min(items.Length, 4) - 1
            If items(i).Trim() <> "" AndAlso Not Double.TryParse(items(i).Trim(), NumberStyles.Float, CultureInfo.InvariantCulture, values(i)) Then
                Throw New FormatException("EGG_DEVICE: '" & items(i).Trim() & "' is not a number")
            End If
        Next
    End Sub

    Private Sub StartSampling()
        clock = Stopwatch.StartNew()
        sentSamples = 0
        requestBytes.Clear()
        rxQueue.Clear()
    End Sub

    ''' <summary>Queues the reply to one request: every sample taken since the last one.</summary>
    Private Sub QueueReply()
        Dim taken As Long = clock.ElapsedMilliseconds * SampleRate \ 1000
        If taken - sentSamples > MaxBacklog Then sentSamples = taken - MaxBacklog
        Dim count As Integer = CInt(taken - sentSamples)
        Dim packets As Integer = Math.Max(1, (count + SamplesPerPacket - 1) \ SamplesPerPacket)
        For p As Integer = 0 To packets - 1
            Dim packet(72) As Byte
            Dim inPacket As Integer = Math.Min(SamplesPerPacket, count - p * SamplesPerPacket)
            packet(0) = &H55 : packet(1) = &H55 : packet(2) = &H4 : packet(3) = &H4
            packet(4) = CByte(packets)
            packet(5) = CByte(p)
            packet(6) = CByte(inPacket * 8)
            For s As Integer = 0 To inPacket - 1
                For ch As Integer = 0 To 3
                    Dim value As Integer = SampleCounts(ch, sentSamples) + 32768
                    packet(7 + s * 8 + ch * 2) = CByte(value >> 8)
                    packet(8 + s * 8 + ch * 2) = CByte(value And &HFF)
                Next
                sentSamples += 1
            Next
            packet(71) = &HAA : packet(72) = &HAA
            For Each b As Byte In packet
                rxQueue.Enqueue(b)
            Next
        Next
    End Sub

    ''' <summary>ADC counts of sample number n of a channel: a sine of the set frequency and amplitude.</summary>
    Private Function SampleCounts(ByVal ch As Integer, ByVal n As Long) As Integer
        Dim uV As Double = amplitude(ch) * Math.Sin(2 * Math.PI * cpm(ch) / 60 * n / SampleRate)
        Dim counts As Double = Math.Round(uV * Gain / CountMicroVolt)
        Return CInt(Math.Max(-32768, Math.Min(32767, counts)))
    End Function

    Public Function FT_ListDevices(ByRef numDevs As Integer, ByVal arg2 As Integer, ByVal flags As Integer) As FT_STATUS
        If flags <> FT_LIST_NUMBER_ONLY Then Return FT_STATUS.FT_INVALID_PARAMETER
        SyncLock DeviceLock
            numDevs = If(ReadSettings(), 1, 0)
        End SyncLock
        Return FT_STATUS.FT_OK
    End Function

    Public Function FT_Open(ByVal deviceNumber As Integer, ByRef ftHandle As Integer) As FT_STATUS
        SyncLock DeviceLock
            If Not ReadSettings() OrElse deviceNumber <> 0 Then Return FT_STATUS.FT_DEVICE_NOT_FOUND
            If openHandle <> 0 Then Return FT_STATUS.FT_DEVICE_NOT_OPENED
            lastHandle += 1
            openHandle = lastHandle
            readTimeout = 0
            StartSampling()
            ftHandle = openHandle
        End SyncLock
        Return FT_STATUS.FT_OK
    End Function

    Public Function FT_Close(ByVal ftHandle As Integer) As FT_STATUS
        SyncLock DeviceLock
            If ftHandle = 0 OrElse ftHandle <> openHandle Then Return FT_STATUS.FT_INVALID_HANDLE
            openHandle = 0
        End SyncLock
        Return FT_STATUS.FT_OK
    End Function

    Public Function FT_ResetDevice(ByVal ftHandle As Integer) As FT_STATUS
        SyncLock DeviceLock
            If ftHandle = 0 OrElse ftHandle <> openHandle Then Return FT_STATUS.FT_INVALID_HANDLE
            StartSampling()
        End SyncLock
        Return FT_STATUS.FT_OK
    End Function

    Public Function FT_SetTimeouts(ByVal ftHandle As Integer, ByVal readTimeoutMs As Integer, ByVal writeTimeoutMs As Integer) As FT_STATUS
        SyncLock DeviceLock
            If ftHandle = 0 OrElse ftHandle <> openHandle Then Return FT_STATUS.FT_INVALID_HANDLE
            readTimeout = readTimeoutMs
        End SyncLock
        Return FT_STATUS.FT_OK
    End Function

    ''' <summary>Reports the bytes waiting to be read; nothing waits to be sent and no event is set.</summary>
    Public Function FT_GetStatus(ByVal ftHandle As Integer, ByRef amountInRxQueue As Integer, ByRef amountInTxQueue As Integer, ByRef eventStatus As Integer) As FT_STATUS
        SyncLock DeviceLock
            If ftHandle = 0 OrElse ftHandle <> openHandle Then Return FT_STATUS.FT_INVALID_HANDLE
            amountInRxQueue = rxQueue.Count
            amountInTxQueue = 0
            eventStatus = 0
        End SyncLock
        Return FT_STATUS.FT_OK
    End Function

    ''' <summary>
    ''' Takes up to bytesToRead waiting bytes (no more than the buffer holds). The recorder sends only
    ''' when asked, so a read that finds too few bytes returns them after the read timeout.
    ''' </summary>
    Public Function FT_Read(ByVal ftHandle As Integer, ByVal buffer() As Byte, ByVal bytesToRead As Integer, ByRef bytesReturned As Integer) As FT_STATUS
        Dim wait As Integer
        SyncLock DeviceLock
            If ftHandle = 0 OrElse ftHandle <> openHandle Then Return FT_STATUS.FT_INVALID_HANDLE
            Dim n As Integer = Math.Min(Math.Min(bytesToRead, buffer.Length), rxQueue.Count)
            For i As Integer = 0 To n - 1
                buffer(i) = rxQueue.Dequeue()
            Next
            bytesReturned = n
            If n < bytesToRead Then wait = readTimeout
        End SyncLock
        If wait > 0 Then System.Threading.Thread.Sleep(wait)
        Return FT_STATUS.FT_OK
    End Function

    ''' <summary>Sends bytes to the recorder, which answers each complete request it finds in them.</summary>
    Public Function FT_Write(ByVal ftHandle As Integer, ByVal buffer() As Byte, ByVal bytesToWrite As Integer, ByRef bytesWritten As Integer) As FT_STATUS
        SyncLock DeviceLock
            If ftHandle = 0 OrElse ftHandle <> openHandle Then Return FT_STATUS.FT_INVALID_HANDLE
            Dim n As Integer = Math.Min(bytesToWrite, buffer.Length)
            For i As Integer = 0 To n - 1
                requestBytes.Add(buffer(i))
            Next
            bytesWritten = n
            While requestBytes.Count >= Request.Length
                Dim match As Boolean = True
                For i As Integer = 0 To Request.Length - 1
                    If requestBytes(i) <> Request(i) Then match = False
                Next
                If match Then
                    requestBytes.RemoveRange(0, Request.Length)
                    QueueReply()
                Else
                    requestBytes.RemoveAt(0)
                End If
            End While
        End SyncLock
        Return FT_STATUS.FT_OK
    End Function

End Module

' Gathers the shared routines of a four-channel recording and analysis program: reading and
' writing its binary .egg recordings, spectral, peak and amplitude measures, spectrum runs through
' the ProARMA class or an external program, storage of results in an OLE DB database, and report
' text built from template files under MedIni. Readfile_data is the hub: LOAD_FILE_DATA and
' Open_file_Filter hand it a stream, and it fills the shared r_ fields, r_DisplayData and the
' before/after meal counts that SaveFile, the analysis methods and the report methods then read.
' Every query helper runs on oleDbConnection1, so LinkAccess must have opened it first. The save
' methods write fields in the order Readfile_data reads them back, and the version string each
' writes decides which optional blocks the reader expects.
Imports System.IO
Imports System.Data
Imports System.Data.OleDb
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports MedARMA
Imports System.Text.RegularExpressions
Imports System.Runtime.CompilerServices

Public Class clsPublic
    ''' <summary>
    ''' Supplies the 256-point Welch window and the Welch spectrum that GetDspSignal computes.
    ''' </summary>
    Dim clsMedFFT As MedFFT.MedFFT = New MedFFT.MedFFT()
    ''' <summary>
    ''' In-process spectrum engine used by GetRundspData2018; its iniParameter call sets the
    ''' frequency limits before each ARMAPro run.
    ''' </summary>
    Dim clsMedARMA As ProARMA = New ProARMA()
    ''' <summary>
    ''' Control points read by SmoothLine; SmoothLine needs at least three of them, and a fourth or
    ''' more adds the inner segments.
    ''' </summary>
    Private _origListPoint As New List(Of PointF)
    ''' <summary>
    ''' SmoothLine clears and refills this list with eleven interpolated points per segment.
    ''' </summary>
    Private _interListPoint As New List(Of PointF)
    ''' <summary>
    ''' Array copy of _interListPoint; it is sized one longer than the list, so its last slot stays
    ''' at the default point (0, 0).
    ''' </summary>
    Private _interPoints() As PointF
    Public m_NORMALHZ As Single = 0.7
    ''' <summary>
    ''' One line of the MedIni PatientFieldSet file, stored as name;require;reportShow. Being a
    ''' Structure, each List.Add stores a copy, which lets PatientFieldSetRead reuse one variable
    ''' for every entry.
    ''' </summary>
    Structure patientFieldSet
        Public fieldName As String
        Public require As Boolean
        Public reportShow As Boolean
    End Structure

    ''' <summary>
    ''' Draws vertical grid lines across the wave area, which keeps a 50-pixel margin on each side,
    ''' from the top down to 30 pixels above the bottom. one_size is how many x-pixel steps fit in
    ''' that width, and a line is drawn every fz * 20 steps. Example: width 1100 and x = 2 give
    ''' one_size 500; with fz = 5 the step is 100, so lines fall at i = 0, 100, 200, 300 and 400,
    ''' that is at pixels 50, 250, 450, 650 and 850. Drawing errors are shown in a message box, not
    ''' rethrown.
    ''' </summary>
    Public Sub Pen_lineCircle(ByVal x As Single, ByVal gg As Graphics, ByVal iWave_width As Integer, ByVal iWave_high As Integer, ByVal pen_circle As Pen)
        Dim fzhfz As Integer
        Dim one_size As Single
        Dim i As Integer
        Try
            one_size = (iWave_width - 100) / x
            fzhfz = fz * 10 * 2
            For i = 0 To (one_size) - 1 Step fzhfz
                gg.DrawLine(pen_circle, 50 + CInt(i * x), 0, 50 + CInt(i * x), iWave_high - 30)
            Next

        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Adds t_index seconds to a start time of the form hh:mm:ss and returns the result zero-padded
    ''' to two digits per part. Each field carries at most once: seconds reach at most 59 + 59 = 118
    ''' and minutes at most 59 + 59 + 1 = 119, so one subtraction of 60 always brings them back into
    ''' range. Hours are not wrapped at 24. Example: "08:59:50" with 75 gives sec = 65 → 5 with a
    ''' minute carried, m = 61 → 1 with an hour carried, h = 9, so "09:01:05".
    ''' </summary>
    Public Function ConvertToTime(ByVal s_time As String, ByVal t_index As Integer) As String
        Dim returnTime As String = ""
        Dim Splitchar As String() = Split(s_time, ":")
        Dim s_h As Integer = Splitchar(0)
        Dim s_m As Integer = Splitchar(1)
        Dim s_s As Integer = Splitchar(2)
        ' Splits the offset into whole hours, minutes and seconds with integer division: 3725
        ' gives 1 h, 2 min and 5 s. A start without three colon-separated numbers has already
        ' thrown above, which is left to the caller.
        Dim _h As Integer = t_index \ 3600
        Dim _m As Integer = (t_index - _h * 3600) \ 60
        Dim _s As Integer = (t_index - _h * 3600 - _m * 60)
        Dim h As Integer
        Dim m As Integer
        ' m and h start at 0 and hold only the carry until the offset and start parts are added
        ' below.
        Dim sec As Integer = _s + s_s
        If sec > 59 Then
            sec -= 60
            m += 1
        End If
        m = m + _m + s_m
        If m > 59 Then
            m -= 60
            h += 1
        End If
        h = h + _h + s_h
        Dim shour, sminute, ssecond As String

        If h <= 9 Then
            shour = "0" + h.ToString()
        Else
            shour = h.ToString()
        End If
        If m <= 9 Then
            sminute = "0" + m.ToString()
        Else
            sminute = m.ToString()
        End If
        If sec <= 9 Then
            ssecond = "0" + sec.ToString()
        Else
            ssecond = sec.ToString()
        End If
        returnTime = shour + ":" + sminute + ":" + ssecond
        Return returnTime
    End Function
    ''' <summary>
    ''' Returns a relative mean absolute deviation scaled by 10000: the first loop averages the
    ''' absolute values, the second sums each sample's absolute distance from that average, and that
    ''' sum divided by d_len times the average is multiplied by 10000. Example: {1, 3} with d_len 2
    ''' gives an average of 2, distances 1 and 1, stan_s = 2 / (2 * 2) = 0.5, result 5000. With
    ''' d_len 0 or all-zero samples the Single divisions yield NaN or infinity rather than an
    ''' exception.
    ''' </summary>
    Public Function Standard_deviation(ByVal data_array() As Single, ByVal d_len As Integer) As Single
        Dim data_value As Single = 0
        Dim i As Integer = 0
        Dim avg_data As Single = 0
        For i = 0 To d_len - 1
            If data_array(i) > 0 Then
                avg_data += data_array(i)
            Else
                avg_data -= data_array(i)
            End If
        Next
        avg_data = avg_data / d_len
        Dim stan_s As Single = 0
        Dim temp_var As Single = 0
        For i = 0 To d_len - 1
            temp_var = data_array(i) - avg_data
            If temp_var > 0 Then
                stan_s += temp_var
            Else
                stan_s -= temp_var
            End If
        Next
        stan_s = stan_s / (d_len * avg_data)
        data_value = stan_s
        Return data_value * 10000

    End Function

    ''' <summary>
    ''' Returns the frequency of the strongest bin times 30. pFre(i) = fz * i / m, rounded to three
    ''' decimals because \ first converts the Double to Long; GetMax_data gives the index of the
    ''' largest of the first pl values, and that bin's frequency is multiplied by 60 / 2. Example:
    ''' fz 1, m 128 and a peak at index 10 give 10 / 128 = 0.078125 → 0.078, and 0.078 * 30 = 2.34.
    ''' pl must not exceed m, or the peak index can fall outside pFre. The fz parameter hides the
    ''' shared fz inside this method.
    ''' </summary>
    Public Function Get_PowerMainfz(ByVal ps() As Single, ByVal pl As Integer, ByVal fz As Integer, ByVal m As Integer) As Single
        Dim pIndex As Integer
        Dim pf As Single = 0
        Dim pFre() As Single
        ReDim pFre(m - 1)
        Dim i As Integer = 0
        For i = 0 To m - 1
            pFre(i) = ((fz * i / m) * 1000 \ 1) / 1000
        Next
        pIndex = GetMax_data(ps, pl)
        pf = pFre(pIndex) * 60 / 2
        Return pf
    End Function

    ''' <summary>
    ''' Returns the largest of the first pl values, but never below 0 since the running maximum
    ''' starts there; an all-negative spectrum, or pl 0, gives 0.
    ''' </summary>
    Public Function Get_PowerDb(ByVal ps() As Single, ByVal pl As Integer) As Single
        Dim m_db As Single = 0
        Dim i As Integer = 0
        For i = 0 To pl - 1
            m_db = Math.Max(m_db, ps(i))
        Next
        Return m_db
    End Function

    ''' <summary>
    ''' Returns sum(w1*w2) / sqrt(sum(w1²) * sum(w2²)) over the first min(wl1, wl2) values, since
    ''' the factor (1 - 1/k) taken from each sum cancels between numerator and denominator. No mean
    ''' is subtracted, so the result is the cosine of the angle between the two vectors. Example:
    ''' {1, 2} and {2, 4} give count 10, sum1 5, sum2 20, and (10 - 5) / sqrt(2.5 * 10) = 1. With k
    ''' = 1 the expression is 0 / 0, giving NaN.
    ''' </summary>
    Public Function C_coefficient(ByVal w1() As Single, ByVal wl1 As Integer, ByVal w2() As Single, ByVal wl2 As Integer) As Single
        Dim CP1 As Single = -1
        Dim sum1, sum2, Cor As Single
        Dim count As Single = 0
        Dim k As Integer = Math.Min(wl1, wl2)
        Dim i As Integer
        For i = 0 To k - 1
            count += w1(i) * w2(i) '求和，求均值
            sum1 += w1(i) * w1(i) '求方差函数
            sum2 += w2(i) * w2(i)
        Next
        Cor = (count - count / k) / Math.Sqrt((sum1 - sum1 / k) * (sum2 - sum2 / k))
        CP1 = Cor
        Return CP1
    End Function

    ''' <summary>
    ''' Parses a recording stream into the shared r_ fields, r_DisplayData, the meal split and the
    ''' event arrays, returning True on success. The layout is read strictly in order: title,
    ''' version, patient strings, acquisition settings, sample count, optional before/after counts,
    ''' four Singles per sample, event count and Int32 events, then the version-dependent trailer.
    ''' Each rejection shows a message and leaves r_ID at "-1".
    ''' </summary>
    Public Function Readfile_data(ByVal myStream As Stream) As Boolean
        Try
            Dim tempversion As String
            Dim i, j, k, x, y As Integer
            Dim a_factor As Single
            ' r_ID is set to "-1" before anything is read, so every early exit leaves it marking
            ' that no recording is loaded.
            r_ID = "-1"
            If Not (myStream Is Nothing) Then
                '读系统设置参数

                br = New BinaryReader(myStream)
                ' ReadString reads the length-prefixed string that BinaryWriter.Write(String)
                ' produces, so this check compares against the exact title text every save method
                ' here writes first; any other header closes the reader and stream and ends with
                ' False.
                r_title = br.ReadString
                If Not (r_title = "Solmeno Inc EGEG-4(2010)") Then
                    br.Close()
                    myStream.Close()
                    MsgBox("数据格式错误!")
                    Return False
                End If
                '读病人参数
                r_version = br.ReadString

                ' Patient fields are all strings and follow the version in the same order as the
                ' save methods write them; r_version is compared as text below to decide which
                ' optional blocks follow.
                r_ID = br.ReadString
                r_name = br.ReadString
                r_gender = br.ReadString
                r_age = br.ReadString
                r_bar = br.ReadString
                r_mariage = br.ReadString
                r_high = br.ReadString
                r_mainStatus = br.ReadString
                '读硬件参数
                r_fz = br.ReadSingle
                ' The stored rate is read only to move past it, then replaced with 500.
                r_fz = 500
                r_channels = br.ReadInt32
                ' Four per-channel Int32 values follow the channel count; a stored 0 is replaced
                ' with 3500.
                For i = 0 To 3
                    channel_apm(i) = br.ReadInt32
                    If channel_apm(i) = 0 Then
                        channel_apm(i) = 3500
                    End If
                Next

                r_filter_type = br.ReadInt32
                r_filter_jie = br.ReadInt32
                r_filter_max = br.ReadInt32
                r_CDtime = br.ReadString
                r_status = br.ReadBoolean
                If r_version >= "Version 1.3.0.3" Then
                    r_IDNO = br.ReadString
                End If

                '读数据参数
                r_DisplayDataIndex = br.ReadInt32
                ' Recordings of 1200 samples or fewer are refused with a warning and r_ID reset.
                If r_DisplayDataIndex <= 1200 Then
                    MessageBox.Show("该文件数据小于2分钟，无法分析", "警告...")
                    r_ID = "-1"
                    Return False
                End If
                If r_version = "Version 1.2.0.1" Or r_version >= "Version 1.3.0.0" Then
                    BeforeEatDataIndex = br.ReadInt32
                    AfterEatDataIndex = br.ReadInt32
                    If r_DisplayDataIndex < (BeforeEatDataIndex + AfterEatDataIndex) Then
                        AfterEatDataIndex = r_DisplayDataIndex - BeforeEatDataIndex
                    End If
                Else
                    ' Older recordings have no meal split, so every sample counts as before the
                    ' meal.
                    BeforeEatDataIndex = r_DisplayDataIndex
                    AfterEatDataIndex = 0
                End If
                If r_DisplayDataIndex < 1200 Then
                    br.Close()
                    myStream.Close()
                    MsgBox("此文件数据丢失或小于2分钟!")
                    r_ID = "-1"
                    Return False
                End If
                If myStream.CanSeek AndAlso CLng(r_DisplayDataIndex) > (myStream.Length - myStream.Position) \ 16 + 1 Then
                    br.Close()
                    myStream.Close()
                    MsgBox("数据格式错误!")
                    r_ID = "-1"
                    Return False
                End If

                ' Both arrays get bounds (4, count), one more row and column than the four
                ' channels and count samples use; ReDim without Preserve also clears pSignal.
                ReDim Preserve r_DisplayData(4, r_DisplayDataIndex)
                ReDim pSignal(4, r_DisplayDataIndex)
                a_factor = 1000
                Select Case r_version
                    Case Trim("Version 1.0.0.0")
                        For i = 0 To r_DisplayDataIndex - 1
                            For j = 0 To 3
                                r_DisplayData(j, i) = br.ReadSingle * 1000 / r_channel_apm(j)
                            Next

                        Next
                    Case Trim("Version 1.0.0.1")
                        For i = 0 To r_DisplayDataIndex - 1
                            For j = 0 To 3
                                r_DisplayData(j, i) = br.ReadSingle * a_factor
                            Next
                        Next
                    Case Trim("Version 1.0.0.1 a")
                        For i = 0 To r_DisplayDataIndex - 1
                            For j = 0 To 3
                                r_DisplayData(j, i) = br.ReadSingle * a_factor

                            Next
                        Next
                    Case Trim("Version 1.1.0.1")
                        For i = 0 To r_DisplayDataIndex - 1
                            For j = 0 To 3
                                r_DisplayData(j, i) = br.ReadSingle
                            Next
                        Next
                    Case Trim("Version 1.2.0.1")
                        For i = 0 To r_DisplayDataIndex - 1
                            For j = 0 To 3
                                r_DisplayData(j, i) = br.ReadSingle
                            Next
                        Next
                    Case Trim("Version 1.3.0.0")
                        ' These two versions read count - 1 samples, so the last column of
                        ' r_DisplayData is not filled here.
                        For i = 0 To r_DisplayDataIndex - 2
                            For j = 0 To 3
                                r_DisplayData(j, i) = br.ReadSingle
                            Next
                        Next
                    Case Trim("Version 1.3.0.1")
                        For i = 0 To r_DisplayDataIndex - 2
                            For j = 0 To 3
                                r_DisplayData(j, i) = br.ReadSingle
                            Next
                        Next
                End Select
                If r_version > "Version 1.3.0.1" Then
                    For i = 0 To r_DisplayDataIndex - 1
                        For j = 0 To 3
                            r_DisplayData(j, i) = br.ReadSingle
                        Next
                    Next
                End If
                ' Each event is an Int32, so a count beyond the remaining bytes / 4, or a negative
                ' one, is refused.
                r_Eventeat_index = br.ReadInt32
                If r_Eventeat_index < 0 OrElse (myStream.CanSeek AndAlso CLng(r_Eventeat_index) > (myStream.Length - myStream.Position) \ 4) Then
                    br.Close()
                    myStream.Close()
                    MsgBox("数据格式错误!")
                    r_ID = "-1"
                    Return False
                End If
                ' r_Event_eat gets count + 1 slots, and r_EatTime collects the positions of the
                ' nonzero events, growing one slot per hit: events {0, 0, 5, 0, 1} give r_EatTime
                ' {2, 4}. With no nonzero event r_EatTime is not touched.
                ReDim Preserve r_Event_eat(r_Eventeat_index)
                k = 0
                For i = 0 To r_Eventeat_index - 1
                    r_Event_eat(i) = br.ReadInt32
                    If Not (r_Event_eat(i) = 0) Then
                        ReDim Preserve r_EatTime(k)
                        r_EatTime(k) = i
                        k += 1
                    End If
                Next

                ' Mid from the last position returns the final character; versions ending in "a"
                ' carry five filter settings after the events, which ReadFirParameter reads from
                ' its file in a different order.
                tempversion = Mid(r_version, r_version.Length)
                If tempversion = "a" Then
                    m_nFilterOrder = br.ReadInt32
                    m_nWindowType = br.ReadInt32
                    m_nFilterType = br.ReadInt32
                    m_dblWh = br.ReadSingle
                    m_dblWl = br.ReadSingle

                End If
                If (r_version >= "Version 1.3.0.0") Then
                    Dim sxx As String = br.ReadString
                    For x = 0 To 3
                        bChannelSelectedSample(x) = br.ReadBoolean
                    Next
                Else
                    For y = 0 To 3
                        bChannelSelectedSample(y) = True
                    Next
                End If
                If (r_version >= "Version 1.3.0.1") Then
                    signal_type = br.ReadInt32
                End If
                br.Close()
                myStream.Close()
                Return True
            End If
            ' A Nothing stream falls through to here without showing a message.
            r_ID = "-1"
            Return False
        Catch ex As Exception
            ' On any exception both the reader and stream are closed and the stack trace is shown;
            ' the function then ends with Boolean's default False.
            br.Close()
            myStream.Close()
            MessageBox.Show(ex.StackTrace.ToString & vbCr & ex.Message.ToString, "Readfile_data_Error", MessageBoxButtons.OK)
        End Try

    End Function

    ''' <summary>
    ''' Lets the user pick a recording and hands the opened stream to Readfile_data, returning its
    ''' result. FilterIndex 2 preselects the all-files filter. OpenEggFilePath is set before the
    ''' read, so it names the chosen file even when parsing fails. Cancelling returns False without
    ''' touching any shared field.
    ''' </summary>
    Public Function LOAD_FILE_DATA() As Boolean
        Try
            Dim blReadfile_data As Boolean
            Dim myStream As Stream
            Dim openFile1 As New OpenFileDialog()
            openFile1.InitialDirectory = Application.StartupPath + "\FileDat"
            openFile1.Filter = "egg files (*.egg)|*.egg|All files (*.*)|*.*"
            openFile1.FilterIndex = 2
            openFile1.RestoreDirectory = True
            Dim filepath As String
            Dim strarr() As String

            If openFile1.ShowDialog() = DialogResult.OK Then
                myStream = openFile1.OpenFile()
                filepath = openFile1.FileName
                strarr = Split(filepath, "\")
                For i As Integer = 0 To strarr.Length - 1
                Next
            Else
                LOAD_FILE_DATA = False
                Exit Function
            End If
            OpenEggFilePath = openFile1.FileName
            blReadfile_data = Me.Readfile_data(myStream)
            LOAD_FILE_DATA = blReadfile_data
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
            LOAD_FILE_DATA = False
        End Try
    End Function

    ''' <summary>
    ''' Estimates the power spectrum of one channel segment with Welch's method. Every fz-th sample
    ''' from Start_post over Length samples is copied into certain_signal, a 256-point window is
    ''' built by Window_Welch, and PSD_Welch fills pDSP and pF; those are copied to ds and fs while
    ''' Max_data and Min_data track the range. Nothing is written to the outputs when PSD_Welch
    ''' reports failure.
    ''' </summary>
    Public Sub GetDspSignal(ByVal pSignal() As Single, ByVal Length As Single, ByRef ds() As Single, ByRef fs() As Single, ByRef Max_data As Single, ByRef Min_data As Single, Optional ByRef Start_post As Single = 0)
        Dim ii As Integer
        Dim twindow(256) As Single
        clsMedFFT.Window_Welch(twindow, 256, 3)
        ' Holds Length \ 10 + 1 samples; the x guard below stops copying once it is full, and with
        ' fz above 10 the tail stays 0. Example: Length 6000 and fz 10 give 601 slots and 600
        ' copied samples.
        Dim certain_signal(Length \ 10) As Single
        Dim x As Integer = 0

        For ii = 0 To CInt(Length - 1) Step fz
            If x < certain_signal.Length Then
                certain_signal(x) = pSignal(CInt(Start_post + ii))
                x += 1
            End If
        Next
        Dim pF() As Single
        Dim pDSP() As Single
        Dim blResultDsp As Boolean

        blResultDsp = clsMedFFT.PSD_Welch(certain_signal, 256, 1, pF, twindow, 60, pDSP)

        If blResultDsp Then
            ReDim ds(pDSP.Length - 1)
            ReDim fs(pF.Length - 1)
            ' Min_data starts from the first spectrum value, but Max_data is not reset, so it
            ' continues from whatever the caller passed in.
            Min_data = pDSP(0)
            For i As Integer = 0 To pDSP.Length - 1
                ' Values at or below -1.0E+38 are skipped: their ds slots stay 0 and they take no
                ' part in Max_data or Min_data.
                If pDSP(i) <= -1.0E+38 Then
                Else
                    ds(i) = pDSP(i)
                    Max_data = Math.Max(Max_data, pDSP(i))
                    Min_data = Math.Min(Min_data, pDSP(i))
                End If
            Next
            For i As Integer = 0 To pF.Length - 1
                fs(i) = pF(i)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Marks the peaks of one channel in tag. Pass one tags each sample 1 for rising, 2 for falling
    ''' and 0 for flat against the previous sample; pass two tags 3 where the previous tag is rising
    ''' and the next falling; passes three and four demote to 4 the lower of two peaks less than 100
    ''' samples apart. Example: samples 0, 1, 3, 2 tag as 0, 1, 1, 2, and index 2, value 3, becomes
    ''' a 3.
    ''' </summary>
    Public Sub FindSignalPeak(ByVal Sdata(,) As Single, ByVal length As Integer, ByVal JUDGE_win_x As Integer, ByVal JUDGE_rate As Single, ByRef tag(,) As Integer, ByVal iChannel As Integer)
        ' Bounds (4, length) give index length a slot, which pass two reads as tag(i + 1) for the
        ' last i. Index 0 is never tagged in pass one and keeps its earlier value.
        ReDim Preserve tag(4, length)
        Dim i As Integer = 1
        For i = 1 To length - 1
            If (Sdata(iChannel, i) > Sdata(iChannel, i - 1)) Then
                tag(iChannel, i) = 1
            ElseIf (Sdata(iChannel, i) < Sdata(iChannel, i - 1)) Then
                tag(iChannel, i) = 2
            Else
                tag(iChannel, i) = 0
            End If
        Next
        Dim num_tag_3 As Integer = 0
        For i = 1 To length - 1
            If (tag(iChannel, i - 1) = 1 And tag(iChannel, i + 1) = 2) Then
                tag(iChannel, i) = 3
                num_tag_3 += 1
            End If
        Next
        ' ThreeClient remembers the surviving peak of the current group. Example: peaks at 10
        ' (value 5), 60 (value 8) and 200 (value 4): 60 lies within 100 of 10 and is higher, so 10
        ' becomes 4 and 60 survives; 200 is 140 past 60, which ends the group and starts a new
        ' one, so 60 and 200 remain.
        Dim ThreeClient As Integer = 0
        Dim Three_flag As Integer = 0
        For i = 0 To length - 1
            If (tag(iChannel, i) = 3) Then
                If (Three_flag = 0) Then
                    ThreeClient = i
                    Three_flag = 1
                Else
                    If (i - ThreeClient < 100) Then
                        If (Sdata(iChannel, i) > Sdata(iChannel, ThreeClient)) Then
                            tag(iChannel, ThreeClient) = 4
                            ThreeClient = i
                        Else
                            tag(iChannel, i) = 4
                            num_tag_3 -= 1
                        End If
                    Else
                        ThreeClient = i
                        Three_flag = 0
                    End If
                End If
            End If
        Next

        ' Positions of the peaks still tagged 3, in order, for a second pass that again compares
        ' each neighbouring pair less than 100 samples apart.
        Dim three_position_index(num_tag_3) As Integer
        Dim three_index As Integer = 0
        For i = 0 To length - 1
            If (tag(iChannel, i) = 3) Then
                three_position_index(three_index) = i
                three_index += 1
            End If
        Next
        For i = 1 To num_tag_3 - 1
            If (Math.Abs(three_position_index(i) - three_position_index(i - 1)) < 100) Then
                If (Sdata(iChannel, three_position_index(i)) > Sdata(iChannel, three_position_index(i - 1))) Then
                    tag(iChannel, three_position_index(i - 1)) = 4
                Else
                    tag(iChannel, three_position_index(i)) = 4
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Opens a fresh connection from strConnAccess into oleDbConnection1, which every query method
    ''' here uses, so it must succeed before any of them runs. Failure shows an error box and
    ''' returns False.
    ''' </summary>
    Public Function LinkAccess() As Boolean
        Try
            Dim bl As Boolean = False
            oleDbConnection1 = New OleDbConnection(strConnAccess)
            oleDbConnection1.Open()
            If oleDbConnection1.State = System.Data.ConnectionState.Open Then
                bl = True
            End If
            Return bl
        Catch ex As Exception
            MessageBox.Show("数据库连接错误！", "LinkAccess_Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Row headers are numbered from 1. Returns the row count, or -1 after showing the error.
    ''' values fill the "?" marks of strSql in order.
    ''' </summary>
    Function iniDataGridView(ByVal GridView As DataGridView, ByVal strSql As String, ByVal tableName As String, ByVal ParamArray values() As Object) As Integer
        ' ds and oleDbAdp are shared and replaced on every call. The new DataSet holds only the
        ' filled table, so Tables(0) is the one named by tableName.
        Try
            ds = New DataSet()
            ds.Clear()
            Dim pRow As Integer
            oleDbAdp = New OleDbDataAdapter()
            oleDbAdp.SelectCommand = CreateParamCommand(oleDbConnection1, strSql, values)
            oleDbAdp.Fill(ds, tableName)
            GridView.DataSource = ds.Tables(0)

            GridView.RowHeadersWidth = 50
            ' RowCount includes the blank new-row line when the grid allows adding rows, so that
            ' line is numbered and counted too.
            For i As Integer = 0 To GridView.RowCount - 1
                GridView.Rows(i).HeaderCell.Value = (i + 1).ToString                '显示行标题，即序列号
                Dim style As New DataGridViewCellStyle()
                style.Alignment = DataGridViewContentAlignment.MiddleLeft
                GridView.Rows(i).HeaderCell.Style = style
            Next
            pRow = GridView.RowCount
            iniDataGridView = pRow
        Catch ex As Exception
            MessageBox.Show(ex.Message, "iniDataGridView_Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            iniDataGridView = -1
        End Try
    End Function

    ''' <summary>
    ''' Runs strSql as written on cnn1 and returns the open reader, which the caller must close.
    ''' After an error it shows a message and returns Nothing.
    ''' </summary>
    Public Function DataReader(ByVal cnn1 As OleDbConnection, ByVal strSql As String) As OleDbDataReader
        Try
            Dim cmd As OleDbCommand = New OleDbCommand

            cmd.Connection = cnn1
            cmd.CommandText = strSql
            Dim reader As OleDbDataReader = cmd.ExecuteReader
            DataReader = reader
        Catch ex As Exception
            MessageBox.Show(ex.Message, "DataReader_Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Returns the number of rows affected; exceptions are not caught here and reach the caller.
    ''' </summary>
    Public Function DataExecuteNonQuery(ByVal cnn1 As OleDbConnection, ByVal strSql As String) As Integer
        Dim cmd As OleDbCommand = New OleDbCommand
        cmd.Connection = cnn1
        cmd.CommandText = strSql
        DataExecuteNonQuery = 0
        DataExecuteNonQuery = cmd.ExecuteNonQuery()
    End Function

    ''' <summary>
    ''' Builds a command whose values fill the ? placeholders by position: OLE DB ignores parameter
    ''' names, so every parameter is named "?" and order alone matters. A Nothing value is sent as
    ''' an empty string. Example: "...where 操作编号=? and 病人编号=?" with values (OptionID, p_ID) binds
    ''' OptionID to the first mark.
    ''' </summary>
    Private Function CreateParamCommand(ByVal cnn1 As OleDbConnection, ByVal strSql As String, ByVal values() As Object) As OleDbCommand
        Dim cmd As OleDbCommand = New OleDbCommand
        cmd.Connection = cnn1
        cmd.CommandText = strSql
        For Each value As Object In values
            cmd.Parameters.AddWithValue("?", If(value, CObj("")))
        Next
        Return cmd
    End Function

    ''' <summary>
    ''' Parameterised form of DataReader: an error is shown and Nothing returned, so callers must
    ''' check before Read.
    ''' </summary>
    Private Function ParamDataReader(ByVal cnn1 As OleDbConnection, ByVal strSql As String, ByVal ParamArray values() As Object) As OleDbDataReader
        Try
            Return CreateParamCommand(cnn1, strSql, values).ExecuteReader
        Catch ex As Exception
            MessageBox.Show(ex.Message, "DataReader_Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the affected row count; unlike ParamDataReader it lets exceptions through to the
    ''' caller.
    ''' </summary>
    Public Function ParamExecuteNonQuery(ByVal cnn1 As OleDbConnection, ByVal strSql As String, ByVal ParamArray values() As Object) As Integer
        Return CreateParamCommand(cnn1, strSql, values).ExecuteNonQuery()
    End Function

    Public Function save_data(ByVal File_Name As String) As Boolean
        Try
            Dim myStream As Stream
            Dim saveFileDialog1 As New SaveFileDialog()
            Dim bl As Boolean
            Dim i As Integer
            '保存系统文件
            saveFileDialog1.Filter = "egg files (*.egg)|*.egg|All files (*.*)|*.*"
            saveFileDialog1.InitialDirectory = Application.StartupPath + "\FileDat"
            saveFileDialog1.FileName = File_Name + ".egg"
            saveFileDialog1.FilterIndex = 1
            saveFileDialog1.RestoreDirectory = True
            If saveFileDialog1.ShowDialog() = DialogResult.OK Then
                myStream = saveFileDialog1.OpenFile()
                If (Not (myStream Is Nothing)) Then
                    bw = New BinaryWriter(myStream)
                    bw.Write("Solmeno Inc EGEG-4(2010)")
                    bw.Write("Version 1.0.0.1")
                    bw.Write(p_ID)
                    bw.Write(p_name)
                    bw.Write(p_gender)
                    bw.Write(p_age)
                    bw.Write(p_bar)
                    bw.Write(p_mariage)
                    bw.Write(p_high)
                    bw.Write(p_mainStatus)
                    bw.Write(fz)
                    bw.Write(channels)

                    For i = 0 To 3
                        bw.Write(channel_apm(i))
                    Next

                    bw.Write(filter_type)
                    bw.Write(filter_jie)
                    bw.Write(filter_max)
                    bw.Write(CD_time)
                    bl = False
                    bw.Write(bl)

                End If
                OpenEggFilePath = saveFileDialog1.FileName
                myStream.Close()
                Return True
            End If
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
            Return False
        End Try
    End Function

    Public Sub savedata_confirm(ByVal datas_length As Integer)
        Dim event_eat_len As Integer
        Dim i, j, c_flag As Integer
        Try
            If datas_length > 1 Then
                bw.Write(datas_length - 1)
                For i = 0 To datas_length - 2
                    For c_flag = 0 To 3
                        bw.Write(DisplayData(c_flag, i))
                    Next
                Next
                event_eat_len = datas_length - 1
                bw.Write(event_eat_len)

                For j = 0 To datas_length - 2
                    bw.Write(Event_eat(j))
                Next
            End If

            bw.Close()
        Catch ex As Exception
            MsgBox(ex.Message.ToString)

        End Try
    End Sub

    ''' <summary>
    ''' Adds a study row for the current acquisition, refusing when a row with the same OptionID and
    ''' p_ID already exists. The data path column stores only the file name taken from
    ''' OpenEggFilePath, without its folder; the date is today's as yyyy-MM-dd, and the analysed and
    ''' printed columns start as 否.
    ''' </summary>
    Public Sub CollectionRecord()
        Dim recnumb As Integer
        Dim objPublic As New clsPublic
        Dim sSql$ = ""
        OpenEggFileName = GetEggFilePath(OpenEggFilePath)
        sSql = "select * from study where 操作编号=? and 病人编号=?"
        oleDbReader = objPublic.ParamDataReader(oleDbConnection1, sSql, OptionID, p_ID)
        If oleDbReader.Read Then
            MessageBox.Show("该操作记录已经存在,操作编号出现错误,请检测数据库!", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            oleDbReader.Close()
            Exit Sub
        End If
        Dim sdateString As String = ""
        sdateString = Date.Now.ToString("yyyy-MM-dd")
        ' The values follow the column order patient, operation, path, doctor, operator, date; the
        ' operation type and the two flags are literals in the SQL.
        sSql = "insert into study (病人编号,操作编号,操作类型,数据路径,医生,操作者,日期,分析,打印) values(?,?,'胃电图检测',?,?,?,?,'否','否')"

        recnumb = objPublic.ParamExecuteNonQuery(oleDbConnection1, sSql, p_ID, OptionID, OpenEggFileName, Form1.cbdoctorName.Text, Form1.cboptionName.Text, sdateString)
        If recnumb < 1 Then
            MessageBox.Show("数据库数据插入出错！", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Same as CollectionRecord, but keyed by r_ID, the patient ID of the loaded recording, instead
    ''' of the live p_ID.
    ''' </summary>
    Public Sub MergeRecord()
        Dim recnumb As Integer
        Dim objPublic As New clsPublic
        Dim sSql$ = ""
        OpenEggFileName = GetEggFilePath(OpenEggFilePath)
        sSql = "select * from study where 操作编号=? and 病人编号=?"
        oleDbReader = objPublic.ParamDataReader(oleDbConnection1, sSql, OptionID, r_ID)
        If oleDbReader.Read Then
            MessageBox.Show("该操作记录已经存在,操作编号出现错误,请检测数据库!", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            oleDbReader.Close()
            Exit Sub
        End If
        Dim sdateString As String = ""
        sdateString = Date.Now.ToString("yyyy-MM-dd")
        sSql = "insert into study (病人编号,操作编号,操作类型,数据路径,医生,操作者,日期,分析,打印) values(?,?,'胃电图检测',?,?,?,?,'否','否')"

        recnumb = objPublic.ParamExecuteNonQuery(oleDbConnection1, sSql, r_ID, OptionID, OpenEggFileName, Form1.cbdoctorName.Text, Form1.cboptionName.Text, sdateString)
        If recnumb < 1 Then
            MessageBox.Show("数据库数据插入出错！", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Builds an operation number as today's yyyyMMdd, a dash, and one more than the number of
    ''' study rows whose 操作编号 matches the like pattern for that date: with two such rows it ends in
    ''' -3. The date is joined into the SQL text rather than passed as a parameter.
    ''' </summary>
    Public Function MakeOptionID() As String
        Dim sSql As String = ""
        Dim i_row As Integer = 1
        Dim objPublic As New clsPublic
        Dim sdateString As String = ""
        Dim returndate As String
        sdateString = Date.Now.ToString("yyyyMMdd")
        sSql = "select * from study where 操作编号 like '%" & sdateString & "%'"
        oleDbReader = objPublic.DataReader(oleDbConnection1, sSql)
        While oleDbReader.Read
            i_row += 1
        End While
        returndate = sdateString & "-" & i_row.ToString
        Return returndate

    End Function

    ''' <summary>
    ''' Returns the RMS of dLength samples starting at d_start, multiplied by 1.414. For a sine of
    ''' amplitude A the RMS is A / √2, so the result comes close to A. Example: {3, 4} give sqrt((9
    ''' + 16) / 2) = 3.536, times 1.414 ≈ 5.0. dLength 0 gives NaN.
    ''' </summary>
    Public Function CalcuRMS(ByVal pd() As Single, ByVal d_start As Integer, ByVal dLength As Integer) As Single
        Dim RMS As Single = 0
        Dim i As Integer = 0
        Dim Ratio As Single = 1.414
        For i = d_start To dLength + d_start - 1
            RMS += pd(i) * pd(i)
        Next
        RMS = Math.Sqrt(RMS / dLength)
        RMS = 1.414 * RMS
        Return RMS
    End Function

    ''' <summary>
    ''' Computes the sample-count check and per-channel stability that DiagnoseHardwareReport
    ''' formats. RecoveryRatio is samples per unit of CollectionTime rounded to two decimals through
    ''' \: 6005 samples over 600 gives 10.0083 → 1000.83 → 1001 → 10.01. Stability(i) is the
    ''' population standard deviation of channel i over datas_length samples of r_DisplayData. A
    ''' zero CollectionTime yields an infinite ratio whose conversion to Long throws, ending in the
    ''' catch and False.
    ''' </summary>
    Public Function HardwareParameterAnalyse(ByVal datas_length As Integer) As Boolean
        Try
            Dim k As Integer
            Dim i As Short
            Dim GSumVar() As Single = {0, 0, 0, 0}
            Dim GAvar() As Single = {0, 0, 0, 0}
            Dim GStability() As Single = {0, 0, 0, 0}
            Dim DaraLen As Integer
            DaraLen = datas_length - (CollectionTime * 10)

            RecoveryRatio = (datas_length / CollectionTime * 100 \ 1) / 100
            For k = 0 To datas_length - 1
                For i = 0 To 3
                    GSumVar(i) += r_DisplayData(i, k)
                Next
            Next
            GAvar(0) = GSumVar(0) / datas_length
            GAvar(1) = GSumVar(1) / datas_length
            GAvar(2) = GSumVar(2) / datas_length
            GAvar(3) = GSumVar(3) / datas_length
            ' Second pass: squared deviations from each channel mean, so the means must be
            ' complete before it starts.
            For k = 0 To datas_length - 1
                For i = 0 To 3
                    GStability(i) += (r_DisplayData(i, k) - GAvar(i)) * (r_DisplayData(i, k) - GAvar(i))
                Next
            Next
            Stability(0) = Math.Sqrt(GStability(0) / datas_length) '发送方差值
            Stability(1) = Math.Sqrt(GStability(1) / datas_length)
            Stability(2) = Math.Sqrt(GStability(2) / datas_length)
            Stability(3) = Math.Sqrt(GStability(3) / datas_length)
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function
    Public Function SaveEggFileData(ByVal datas_length As Integer, ByVal file_path As String) As Boolean
        Try
            Dim myStream As Stream
            Dim bl As Boolean
            Dim i, v, x As Integer
            Dim stName, s_version As String
            myStream = New FileStream(file_path, FileMode.Create)    'can write
            If Not (myStream Is Nothing) Then
                autobw = New BinaryWriter(myStream)
                autobw.Write("Solmeno Inc EGEG-4(2010)")
                s_version = "Version 1.3.0.3"
                autobw.Write(s_version)
                autobw.Write(p_ID)
                autobw.Write(p_name)
                autobw.Write(p_gender)
                autobw.Write(p_age)
                autobw.Write(p_bar)
                autobw.Write(p_mariage)
                autobw.Write(p_high)
                autobw.Write(p_mainStatus)
                autobw.Write(fz)
                autobw.Write(channels)

                For i = 0 To 3
                    autobw.Write(channel_apm(i))
                Next

                autobw.Write(filter_type)
                autobw.Write(filter_jie)
                autobw.Write(filter_max)
                autobw.Write(CD_time)
                bl = False
                autobw.Write(bl)
                autobw.Write(p_IDNO)
                '2013年4月21日新增
                autobw.Write(datas_length)
                If datas_length > 1 Then
                    autobw.Write(BeforeEatDataIndex)
                    autobw.Write(AfterEatDataIndex)
                    For i = 0 To datas_length - 1
                        For v = 0 To 3
                            autobw.Write(DisplayData(v, i))
                        Next
                    Next

                    x = datas_length - 1
                    autobw.Write(x)

                    For i = 0 To datas_length - 2
                        autobw.Write(Event_eat(i))
                    Next
                End If

                stName = "Channel Selected Sample"
                autobw.Write(stName)
                For i = 0 To 3
                    autobw.Write(bChannelSelectedSample(i))
                Next
                autobw.Write(signal_type)
                autobw.Close()
            End If
            ' autobw.Close has already closed this stream; closing it again has no further effect.
            myStream.Close()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
            Return False
        End Try
    End Function

    Public Sub SaveFile(ByVal filename As String, Optional showmsg As Boolean = True, Optional ByVal bMerge As Boolean = False)
        Try
            Dim myStream As Stream
            Dim bl As Boolean
            Dim i, j, x As Integer
            Dim stName As String
            myStream = New FileStream(filename, FileMode.Create)    'can write	
            If Not (myStream Is Nothing) Then
                bw = New BinaryWriter(myStream)
                bw.Write("Solmeno Inc EGEG-4(2010)")
                bw.Write("Version 1.3.0.3")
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
                bl = True
                bw.Write(bl)
                ' BinaryWriter.Write(String) throws on Nothing, so a missing ID number is written
                ' as an empty string.
                bw.Write(If(r_IDNO, ""))
                ' The shared count is reset to the sum of the meal counts before being written.
                ' For files read by Readfile_data this sum does not exceed the loaded count,
                ' because the reader either cuts the after count or sets the before count to the
                ' total and the after count to 0.
                r_DisplayDataIndex = BeforeEatDataIndex + AfterEatDataIndex
                bw.Write(r_DisplayDataIndex)
                If r_DisplayDataIndex > 1 Then
                    bw.Write(BeforeEatDataIndex)
                    bw.Write(AfterEatDataIndex)
                    If bMerge Then
                        ' Each sample is written as its four channel values in turn, the
                        ' interleaving Readfile_data reads. Example: before 3000 and after 2500
                        ' write d1..d4 for samples 0–2999, then d12..d42 for 0–2499, 5500 samples
                        ' in all.
                        For i = 0 To BeforeEatDataIndex - 1
                            bw.Write(d1(i))
                            bw.Write(d2(i))
                            bw.Write(d3(i))
                            bw.Write(d4(i))
                        Next
                        For i = 0 To AfterEatDataIndex - 1
                            bw.Write(d12(i))
                            bw.Write(d22(i))
                            bw.Write(d32(i))
                            bw.Write(d42(i))
                        Next
                    Else
                        For i = 0 To r_DisplayDataIndex - 1
                            For j = 0 To 3
                                bw.Write(r_DisplayData(j, i))
                            Next
                        Next
                    End If
                    If bMerge Then
                        ' The merged event count is the sum of both counts, followed by the first
                        ' recording's events and then the second's.
                        bw.Write(r_Eventeat_index + r_Eventeat_index2)
                        For x = 0 To r_Eventeat_index - 1
                            bw.Write(r_Event_eat(x))
                        Next
                        For x = 0 To r_Eventeat_index2 - 1
                            bw.Write(r_Event_eat2(x))
                        Next
                    Else
                        bw.Write(r_Eventeat_index)
                        For x = 0 To r_Eventeat_index - 1
                            bw.Write(r_Event_eat(x))
                        Next
                    End If
                End If

                stName = "Channel Selected Sample"
                bw.Write(stName)
                For i = 0 To 3
                    bw.Write(bChannelSelectedSample(i))
                Next
                bw.Write(signal_type)
                bw.Close()
                myStream.Close()
            End If
        Catch ex As Exception
            If showmsg Then
                MsgBox("文件保存出错！")
            End If
            bw.Close()
            Exit Sub
        End Try
        If showmsg Then
            MsgBox("文件保存成功！")
        End If
    End Sub

    ''' <summary>
    ''' Opens an existing file by path and parses it with Readfile_data, which closes the stream.
    ''' The FileStream constructor given only a mode asks for read and write access, so a read-only
    ''' file fails here and returns False after a message.
    ''' </summary>
    Public Function Open_file_Filter(ByVal file_path As String) As Boolean
        Dim myStream As Stream
        Try
            myStream = New FileStream(file_path, FileMode.Open)
            Return Readfile_data(myStream)
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Overwrites r_DisplayData in place with r_DisplayDataIndex samples of four binary Singles
    ''' read from the chosen file, whatever its extension. The array and count must already be set
    ''' by a loaded recording; a file with too few bytes throws and ends in False. Closing the
    ''' reader also closes the stream.
    ''' </summary>
    Public Function SignalInputTxt() As Boolean
        Try
            Dim myStream As Stream
            Dim openFile1 As New OpenFileDialog()
            Dim filepath As String
            Dim strarr() As String
            openFile1.InitialDirectory = Application.StartupPath + "\FileDat"
            openFile1.Filter = "txt files (*.txt)|*.txt|All files (*.*)|*.*"
            openFile1.FilterIndex = 2
            openFile1.RestoreDirectory = True
            Dim i, j As Integer
            If openFile1.ShowDialog() = DialogResult.OK Then
                myStream = openFile1.OpenFile()
                filepath = openFile1.FileName
                strarr = Split(filepath, "\")
                For i = 0 To strarr.Length - 1
                Next
                If Not (myStream Is Nothing) Then
                    br = New BinaryReader(myStream)

                    For i = 0 To r_DisplayDataIndex - 1
                        For j = 0 To 3
                            r_DisplayData(j, i) = br.ReadSingle
                        Next
                    Next
                    br.Close()
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If


        Catch ex As Exception
            MsgBox(ex.Message.ToString)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Writes the report fields through the shared bw as length-prefixed binary strings, not as
    ''' text lines, in the order operation ID, patient ID, name, doctor, date, before_meal,
    ''' after_meal, result and advice. Cancelling returns Boolean's default False.
    ''' </summary>
    Public Function ReportDataInputTxt(ByVal File_Name As String) As Boolean
        Try
            Dim myStream As Stream
            Dim saveFileDialog1 As New SaveFileDialog()
            saveFileDialog1.Filter = "txt files (*.txt)|*.txt|All files (*.*)|*.*"
            saveFileDialog1.InitialDirectory = Application.StartupPath + "\FileDat"
            saveFileDialog1.FileName = File_Name + ".txt"
            saveFileDialog1.FilterIndex = 1
            saveFileDialog1.RestoreDirectory = True
            If saveFileDialog1.ShowDialog() = DialogResult.OK Then
                myStream = saveFileDialog1.OpenFile()
                Dim filepath As String
                filepath = saveFileDialog1.FileName()
                If File.Exists(Application.StartupPath + "\FileDat\" + filepath) Then
                    MsgBox("This file is already exists!")
                    Return False
                End If
                If Not (myStream Is Nothing) Then
                    bw = New BinaryWriter(myStream)
                    bw.Write(option_ID)
                    bw.Write(p_ID)
                    bw.Write(p_name)
                    bw.Write(doctor_name)
                    bw.Write(option_date)

                    bw.Write(before_meal)

                    bw.Write(after_meal)

                    bw.Write(diagnose_result)


                    bw.Write(doctor_advice)
                    bw.Close()
                End If
                Return True
            End If
        Catch ex As Exception

            MsgBox(ex.Message.ToString)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes one line per sample with the four filtered channel values (pSignal) separated by tabs.
    ''' </summary>
    Public Function FilterDataInputTxt(ByVal File_Name As String) As Boolean
        ' Each value is formatted by ToString under the current culture; r_DisplayDataIndex lines
        ' are written, and File.CreateText replaces any existing file of that name.
        Dim Output_stream As StreamWriter
        Try
            Dim saveFileDialog1 As New SaveFileDialog()
            saveFileDialog1.Filter = "txt files (*.txt)|*.txt|All files (*.*)|*.*"
            saveFileDialog1.InitialDirectory = Application.StartupPath + "/FileDat"
            saveFileDialog1.FileName = File_Name + ".txt"
            saveFileDialog1.FilterIndex = 1
            saveFileDialog1.RestoreDirectory = True
            If saveFileDialog1.ShowDialog() = DialogResult.OK Then
                Output_stream = File.CreateText(saveFileDialog1.FileName)
                Dim filepath As String
                filepath = saveFileDialog1.FileName()
                If File.Exists(Application.StartupPath + "\FileDat\" + filepath) Then
                    MsgBox("This file is already exists!")
                    Return False
                End If
                If Not (Output_stream Is Nothing) Then
                    Dim t As String
                    Dim k As Integer
                    For k = 0 To r_DisplayDataIndex - 1
                        t = pSignal(0, k).ToString + vbTab + pSignal(1, k).ToString _
                        + vbTab + pSignal(2, k).ToString + vbTab + _
                        pSignal(3, k).ToString
                        Output_stream.WriteLine(t)
                    Next
                End If
                Output_stream.Close()
                Return True
            End If
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the index of the largest of the first pl values. Because of &lt;=, the last of equal
    ''' maxima wins: {1, 5, 5, 2} gives 2. With the start value -1000, a run where every value lies
    ''' below -1000, or pl 0, gives 0.
    ''' </summary>
    Public Function GetMax_data(ByVal ps() As Single, ByVal pl As Integer) As Integer
        Dim m_index As Integer = 0
        Dim m_data As Single = -1000
        Dim i As Integer
        m_index = 0
        For i = 0 To pl - 1
            If m_data <= ps(i) Then
                m_data = ps(i)
                m_index = i
            End If
        Next
        Return m_index
    End Function

    ''' <summary>
    ''' Averages peak-to-peak amplitude over windows of w = 60 / Frequency_Value * 10 samples. Each
    ''' window's max and min start at 0, so a window of only positive values is measured from 0 up.
    ''' Only completed windows count: Frequency_Value 3 gives w = 200, and Length 1050 gives five
    ''' windows, the last 50 samples being left out. Fewer than w samples leave iLoop at 0 and the
    ''' result NaN.
    ''' </summary>
    Public Function AverageAmplitude(ByRef pSigal() As Single, ByVal Length As Integer, ByVal Frequency_Value As Single) As Single
        Dim iLoop As Integer = 0
        Dim i_Value As Single = 0
        Dim ilen As Integer = Length \ (60 / Frequency_Value * 10)
        Dim max_p(ilen) As Single
        Dim min_p(ilen) As Single
        Dim temp_var As Single
        For i1 As Integer = 1 To Length
            If pSigal(i1 - 1) > max_p(iLoop) Then
                max_p(iLoop) = pSigal(i1 - 1)
            End If
            If pSigal(i1 - 1) < min_p(iLoop) Then
                min_p(iLoop) = pSigal(i1 - 1)
            End If
            ' \ 1 rounds w to a whole number, so a window closes at every multiple of it.
            If i1 Mod (60 / Frequency_Value * 10 \ 1) = 0 Then
                iLoop += 1
            End If
        Next
        For i As Integer = 0 To iLoop - 1
            temp_var = max_p(i) - min_p(i)
            i_Value += temp_var
        Next
        AverageAmplitude = i_Value / iLoop
    End Function

    ''' <summary>
    ''' Averages, over full windows of w = 60 / Frequency_Value * 10 samples of channel inum, each
    ''' window's RMS times √2, and doubles that average. For a sine of amplitude A each window gives
    ''' about A, so the result approaches the peak-to-peak 2A. Example: Frequency_Value 3 and Length
    ''' 1000 give five windows of 200; samples past the last full window are ignored. Fewer than w
    ''' samples make ilen 0 and the result NaN.
    ''' </summary>
    Public Function AverageAmplitude2(ByRef pSigal(,) As Single, ByVal Length As Integer, ByVal Frequency_Value As Single, ByVal inum As Integer) As Single
        Dim i_Value As Single = 0
        Dim ilen As Integer = Length \ (60 / Frequency_Value * 10)
        Dim aver_data As Single = 0
        Dim max_p(ilen - 1) As Single
        For i1 As Integer = 0 To ilen - 1
            Dim temp As Single = 0
            Dim j1 As Integer = 0
            For j1 = (i1 * (60 / Frequency_Value * 10)) To ((i1 + 1) * (60 / Frequency_Value * 10) - 1)
                temp += pSigal(inum, j1) * pSigal(inum, j1)
            Next
            aver_data = Math.Sqrt(temp / (60 / Frequency_Value * 10))
            max_p(i1) = Math.Sqrt(2) * aver_data
            i_Value += max_p(i1)
        Next

        AverageAmplitude2 = i_Value / ilen * 2
    End Function

    ''' <summary>
    ''' Returns the text after the last backslash or slash (the file dialogs give slashes on Linux),
    ''' or the whole string when there is none. Example: "C:\FileDat\a.egg" gives "a.egg".
    ''' </summary>
    Public Function GetEggFilePath(ByVal FilePath As String) As String
        Dim ii As Integer
        Dim kk As Integer
        Dim temp As String = ""
        Dim strFullPath As String = ""
        ' Collects characters from the end until the first \ or /, and the second loop reverses
        ' them back into order; an empty path gives an empty string.
        For ii = 0 To (FilePath.Length - 1)
            If FilePath.Chars(FilePath.Length - 1 - ii) <> "\" And FilePath.Chars(FilePath.Length - 1 - ii) <> "/" Then
                temp += FilePath.Chars(FilePath.Length - 1 - ii)
            Else
                Exit For
            End If

        Next
        For kk = 0 To (temp.Length - 1)
            strFullPath += temp.Chars(temp.Length - 1 - kk)
        Next
        Return strFullPath
    End Function

    ''' <summary>
    ''' Computes the spectrum of one channel in process with ProARMA and returns 1 on success, 0
    ''' otherwise. iChannel is 1-based; the frequency limits come from SetHzRange and go to
    ''' iniParameter before the data is prepared. When bViewSigal is False, or after an exception,
    ''' the function ends with Integer's default 0. Results come back through fNormalP, fic and
    ''' Srundsp.
    ''' </summary>
    Public Function GetRundspData2018(ByVal iChannel As Integer, ByRef Srundsp() As Single, ByRef fNormalP() As Single, ByRef fic() As Single, ByRef startpost As Integer, ByRef endpost As Integer) As Integer
        Dim temp_argv As String = ""
        Dim chaofz As Single = 9
        If animal_type = 1 Then
            chaofz = 12
        Else
            chaofz = 9
        End If
        Dim sNormalPHigh, sNormalPLow As Single
        Dim sApproximateFrequency As Single
        SetHzRange(iChannel, sNormalPLow, sNormalPHigh, sApproximateFrequency)
        clsMedARMA.iniParameter(0.5, 0.5, 0.5, 0.5, sNormalPLow, sNormalPHigh, sApproximateFrequency)
        Try
            If bViewSigal = True Then
                Dim objFIR As New clsFIR
                ' The FIR filter for the zero-based channel runs before pSignal is sampled.
                objFIR.GetFilterSingal(iChannel - 1)
                Dim mEndPostion As Integer
                ' All four cases compute the same end, endpost + startpost, so endpost acts as a
                ' length; a channel outside 1–4 leaves mEndPostion at 0.
                Select Case iChannel - 1
                    Case 0
                        mEndPostion = endpost + startpost
                    Case 1
                        mEndPostion = endpost + startpost
                    Case 2
                        mEndPostion = endpost + startpost
                    Case 3
                        mEndPostion = endpost + startpost
                End Select
                temp_argv = "01"
                Dim argv_n As Integer = fz
                Dim argv_SampleRate As Single = 1
                Dim argv_HzDot As Long = 1
                Dim argv_alg As String = "1"
                Dim argv_Version As String = "1.0"
                Dim argv_Residual As String = "0.2"
                ' pmax starts at 0 and pmin at 100, so pmax never ends below 0 and pmin never
                ' above 100.
                Dim pmax As Single = 0
                Dim pmin As Single = 100
                ' pSrc gets (end - 2 - start + 1) \ fz + 1 slots, one for each fz-th sample taken
                ' below. Example: startpost 0, endpost 6000 and fz 10 give 600 slots and samples
                ' at 0, 10, …, 5990.
                Dim pSrc((mEndPostion - 2 - startpost + 1) \ argv_n) As Single

                Dim i As Integer = 0
                Select Case iChannel - 1
                    Case 0
                        For j As Integer = startpost To mEndPostion - 2 Step argv_n
                            pmax = Math.Max(pmax, pSignal(iChannel - 1, j))
                            pmin = Math.Min(pmin, pSignal(iChannel - 1, j))
                            pSrc(i) = pSignal(iChannel - 1, j)
                            i += 1
                        Next
                    Case 1
                        For j As Integer = startpost To mEndPostion - 2 Step argv_n
                            pmax = Math.Max(pmax, pSignal(iChannel - 1, j))
                            pmin = Math.Min(pmin, pSignal(iChannel - 1, j))
                            pSrc(i) = pSignal(iChannel - 1, j)
                            i += 1
                        Next
                    Case 2
                        For j As Integer = startpost To mEndPostion - 2 Step argv_n
                            pmax = Math.Max(pmax, pSignal(iChannel - 1, j))
                            pmin = Math.Min(pmin, pSignal(iChannel - 1, j))
                            pSrc(i) = pSignal(iChannel - 1, j)
                            i += 1
                        Next
                    Case 3
                        For j As Integer = startpost To mEndPostion - 2 Step argv_n
                            pmax = Math.Max(pmax, pSignal(iChannel - 1, j))
                            pmin = Math.Min(pmin, pSignal(iChannel - 1, j))
                            pSrc(i) = pSignal(iChannel - 1, j)
                            i += 1
                        Next
                End Select
                ' A channel outside 1–4 copies nothing; that is reported and 0 returned.
                If i = 0 Then
                    MsgBox("第" & iChannel.ToString() & "通道数据分析失败")
                    Return 0
                End If
                Dim bReturn As Boolean = False
                ' ARMAPro receives i - 1, the index of the last copied sample, along with the unit
                ' sample rate, the channel and the range found above.
                bReturn = clsMedARMA.ARMAPro(pSrc, i - 1, argv_SampleRate, iChannel, pmax, pmin, fNormalP, fic, Srundsp)
                If bReturn = False Then
                    Return 0
                End If
                Return 1
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString + "   " + temp_argv, "GetRundspData_ErrorLoad", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Function

    ''' <summary>
    ''' Runs an external spectrum program on one channel and parses its text output into Srundsp,
    ''' Sresultdsp and strarr. The steps follow the temp_argv codes, which are appended to any error
    ''' message to show the stage reached: write the decimated samples to a data file, write
    ''' arma.sys naming it, delete stale egg.rsp and Power.fre, start the program, wait for egg.rsp,
    ''' then read egg.rsp and power.fre. The function's own return value is never set; results come
    ''' back only through the ByRef arrays.
    ''' </summary>
    Public Function GetRundspData(ByVal iChannel As Integer, ByRef Srundsp() As String, ByRef Sresultdsp() As String, ByRef startpost As Integer, ByRef endpost As Integer, ByRef strarr(,) As String)

        Dim sTempDsp() As String = Nothing
        Dim temp_argv As String = ""
        Try
            If bViewSigal = True Then
                Dim objFIR As New clsFIR
                objFIR.GetFilterSingal(iChannel - 1)
                Dim mEndPostion As Integer
                Select Case iChannel - 1
                    Case 0
                        mEndPostion = endpost + startpost
                    Case 1
                        mEndPostion = endpost + startpost
                    Case 2
                        mEndPostion = endpost + startpost
                    Case 3
                        mEndPostion = endpost + startpost
                End Select
                temp_argv = "01"
                Dim argv_n As Integer = fz
                Dim argv_SampleRate As Single = 1
                Dim argv_HzDot As Long = 1
                Dim argv_alg As String = "1"
                Dim argv_Version As String = "1.0"
                Dim argv_Residual As String = "0.2"
                Dim pmax As Single = 0
                Dim pmin As Single = 0
                Dim pDataFileName As String = "c:\tempdata.dis"
                Dim i As Integer = 0
                ' The range covers every sample, not only the decimated ones; both pmax and pmin
                ' start at 0, so the range always includes 0.
                For i = startpost To mEndPostion - 1
                    Select Case iChannel - 1
                        Case 0
                            pmax = Math.Max(pmax, pSignal(iChannel - 1, i))
                            pmin = Math.Min(pmin, pSignal(iChannel - 1, i))
                        Case 1
                            pmax = Math.Max(pmax, pSignal(iChannel - 1, i))
                            pmin = Math.Min(pmin, pSignal(iChannel - 1, i))
                        Case 2
                            pmax = Math.Max(pmax, pSignal(iChannel - 1, i))
                            pmin = Math.Min(pmin, pSignal(iChannel - 1, i))
                        Case 3
                            pmax = Math.Max(pmax, pSignal(iChannel - 1, i))
                            pmin = Math.Min(pmin, pSignal(iChannel - 1, i))
                    End Select
                Next
                temp_argv = "02"
                If System.IO.File.Exists(pDataFileName) Then
                    System.IO.File.Delete(pDataFileName)
                End If
                Dim source_str As String = pDataFileName
                ' Data file layout: Int32 count endpost \ fz, Single sample rate 1, Int64 HzDot 1,
                ' Single pmax, Single pmin, then every fz-th sample from startpost. Example:
                ' startpost 0, endpost 6000 and fz 10 write a count of 600 followed by 600
                ' Singles.
                Dim bw2 As BinaryWriter = New BinaryWriter(File.Open(pDataFileName, FileMode.Create))
                bw2.Write(endpost \ argv_n)
                bw2.Write(argv_SampleRate)
                bw2.Write(argv_HzDot)
                bw2.Write(pmax)
                bw2.Write(pmin)

                Select Case iChannel - 1
                    Case 0
                        For i = startpost To mEndPostion - 2 Step argv_n
                            bw2.Write(pSignal(iChannel - 1, i))
                        Next
                    Case 1
                        For i = startpost To mEndPostion - 2 Step argv_n
                            bw2.Write(pSignal(iChannel - 1, i))
                        Next
                    Case 2
                        For i = startpost To mEndPostion - 2 Step argv_n
                            bw2.Write(pSignal(iChannel - 1, i))
                        Next
                    Case 3
                        For i = startpost To mEndPostion - 2 Step argv_n
                            bw2.Write(pSignal(iChannel - 1, i))
                        Next
                End Select
                bw2.Close()
                temp_argv = "03"
                ' The program reads the copy named in arma.sys, c:\temp.dis, not the file just
                ' written.
                If System.IO.File.Exists("c:\temp.dis") Then
                    System.IO.File.Delete("c:\temp.dis")
                End If
                System.IO.File.Copy(source_str, "c:\temp.dis")
                If System.IO.File.Exists(Application.StartupPath & "\arma.sys") Then
                    System.IO.File.Delete(Application.StartupPath & "\arma.sys")
                End If
                Dim swx As StreamWriter
                ' arma.sys holds five lines: algorithm 1, the data path, version 1.0, residual
                ' 0.2, and 0.
                swx = System.IO.File.CreateText(Application.StartupPath & "\arma.sys")
                swx.WriteLine(argv_alg.ToString)
                swx.WriteLine("c:\temp.dis")
                swx.WriteLine(argv_Version.ToString)
                swx.WriteLine(argv_Residual.ToString)
                swx.WriteLine("0")
                swx.Close()
                If (System.IO.File.Exists(Application.StartupPath & "\arma.sys") And System.IO.File.Exists("c:\temp.dis")) Then
                Else
                    MessageBox.Show("arma.sys或temp.dis文件不存在")
                    Exit Function
                End If
                temp_argv = "04"
                Dim sh As Integer = -1
                ' Old outputs are removed first, so the wait below can only end on files written
                ' by this run.
                If System.IO.File.Exists(Application.StartupPath & "\egg.rsp") Then
                    System.IO.File.Delete(Application.StartupPath & "\egg.rsp")
                End If
                If System.IO.File.Exists(Application.StartupPath & "\Power.fre") Then
                    System.IO.File.Delete(Application.StartupPath & "\Power.fre")
                End If

                temp_argv = "041"
                Dim temp_cp As String
                temp_cp = ""
                ' signal_type 1 selects Intestine_ARMA.exe; otherwise animal_type 0 selects Arma1,
                ' named without an extension, and any other animal_type selects RSAARMA.exe. A
                ' missing program shows a message and exits.
                If (signal_type = 1) Then
                    temp_cp = "\Intestine_ARMA.exe"
                ElseIf (animal_type = 0) Then
                    temp_argv = "042"
                    temp_cp = "\Arma1"
                Else
                    temp_cp = "\RSAARMA.exe"
                End If
                Dim bln As Boolean = False
                If File.Exists(Application.StartupPath & temp_cp) Then
                    temp_argv = "043" + temp_cp
                    sh = Shell(Application.StartupPath & temp_cp, AppWinStyle.MinimizedFocus)
                Else
                    MessageBox.Show("文件不存在，请联系管理员")
                    Exit Function
                End If
                temp_argv = "05"
                Dim outtimer As Integer = 5000
                Dim writetimer As Integer = 0
                Dim sResultDataFileName As String
                sResultDataFileName = Application.StartupPath & "\egg.rsp"
                ' Polls every 500 ms for up to 5000 ms; the loop stops as soon as egg.rsp exists.
                While writetimer < outtimer
                    Threading.Thread.Sleep(500)
                    If Not (File.Exists(sResultDataFileName)) Then
                        writetimer += 500
                    Else
                        Exit While
                    End If
                End While
                temp_argv = "06"
                If File.Exists(sResultDataFileName) Then
                    Dim br As StreamReader
                    br = System.IO.File.OpenText(sResultDataFileName)
                    Dim srresult As String = br.ReadToEnd
                    br.Close()
                    Dim Beditflag As Boolean = False
                    Dim data_len As Integer = 0
                    Dim i_index As Integer = 0
                    ' Splits egg.rsp into tokens separated by spaces and line breaks; the scan
                    ' starts at index 1, and a token still open at the end is stored after the
                    ' loop.
                    For i = 1 To srresult.Length - 1
                        If (Not (srresult(i) = " ") And Not (srresult(i) = "") And Not (srresult(i) = vbLf) And Not (srresult(i) = vbCr)) Then
                            Beditflag = True
                            data_len += 1

                        ElseIf (Beditflag) Then
                            ReDim Preserve sTempDsp(i_index)
                            sTempDsp(i_index) = Trim(Mid(srresult, i - data_len, data_len + 1))
                            data_len = 0
                            Beditflag = False
                            i_index += 1
                        End If
                    Next
                    If (Beditflag = True) Then
                        Dim mstr As String = ""
                        ReDim Preserve sTempDsp(i_index)
                        sTempDsp(i_index) = Trim(Mid(srresult, i - data_len, data_len + 1))
                        mstr = sTempDsp(i_index)
                        data_len = 0
                        Beditflag = False
                    End If
                    temp_argv = "07"
                    Dim j As Integer = 0
                    Dim value As Single = 0
                    ' Srundsp receives the non-empty tokens in order; it is re-dimensioned on each
                    ' pass, so it can end one slot longer than the tokens stored.
                    For i = 0 To sTempDsp.Length - 1
                        ReDim Preserve Srundsp(j)
                        If Not (sTempDsp(i) = "") Then
                            Srundsp(j) = Trim(sTempDsp(i))
                            j += 1
                        End If
                    Next
                    ReDim Sresultdsp(4)
                    temp_argv = "08"
                    If File.Exists(Application.StartupPath & "\power.fre") Then
                        br = File.OpenText(Application.StartupPath & "\power.fre")

                        ' power.fre supplies five lines; lines three and five (indexes 2 and 4)
                        ' are joined by a space and split into the values stored in strarr for
                        ' this channel.
                        Sresultdsp(0) = br.ReadLine
                        Sresultdsp(1) = br.ReadLine
                        Sresultdsp(2) = br.ReadLine
                        Sresultdsp(3) = br.ReadLine
                        Sresultdsp(4) = br.ReadLine
                        temp_argv = "09"
                        Dim stemp As String = Trim(Sresultdsp(2)) + " " + Trim(Sresultdsp(4))
                        Dim s_count_i As Integer = 0
                        Dim s_temp_i As Integer = 0
                        Beditflag = False
                        For i = 1 To stemp.Length - 1
                            If (Not (stemp(i) = " ")) Then
                                Beditflag = True
                                s_temp_i += 1

                            ElseIf (Beditflag) Then
                                strarr(iChannel - 1, s_count_i) = Trim(Mid(stemp, i - s_temp_i, s_temp_i + 1))
                                ' A value between 0 and 1 gets a leading 0 before parsing, so ".5"
                                ' becomes "0.5"; each value is then rounded to two decimals
                                ' through * 100 \ 1 / 100, so 3.14159 becomes 3.14.
                                If (CSng(strarr(iChannel - 1, s_count_i)) > 0 And CSng(strarr(iChannel - 1, s_count_i)) < 1) Then
                                    strarr(iChannel - 1, s_count_i) = "0" & strarr(iChannel - 1, s_count_i)
                                End If
                                strarr(iChannel - 1, s_count_i) = (CSng(strarr(iChannel - 1, s_count_i)) * 100 \ 1) / 100
                                s_temp_i = 0
                                s_count_i += 1
                                Beditflag = False

                                ' After the third value, when animal_type is not 0, the first two
                                ' values trade places, slot 3 is set to "0" and the count skips to
                                ' 4, so the next value lands in slot 4.
                                If s_count_i = 3 Then

                                    'turn chc(cpm)  and pr(hz)

                                    If animal_type <> 0 Then
                                        Dim temp As String = ""
                                        temp = strarr(iChannel - 1, 0)
                                        strarr(iChannel - 1, 0) = strarr(iChannel - 1, 1)
                                        strarr(iChannel - 1, 1) = temp
                                        strarr(iChannel - 1, 3) = "0"
                                        s_count_i += 1
                                    End If
                                End If
                            End If
                        Next
                        ' The final value, which has no trailing space, is stored here; this copy
                        ' adds the leading 0 to any value below 1.
                        If (Beditflag = True) Then

                            strarr(iChannel - 1, s_count_i) = Trim(Mid(stemp, i - s_temp_i, s_temp_i + 1))
                            If (CSng(strarr(iChannel - 1, s_count_i)) < 1) Then
                                strarr(iChannel - 1, s_count_i) = "0" & strarr(iChannel - 1, s_count_i)
                            End If
                            strarr(iChannel - 1, s_count_i) = (CSng(strarr(iChannel - 1, s_count_i)) * 100 \ 1) / 100
                            s_temp_i = 0
                            Beditflag = False
                        End If
                        br.Close()
                    End If
                Else
                    MessageBox.Show("egg.rsp文件不存在，请联系管理员！", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Function
                End If

            End If
        Catch ex As Exception

            MessageBox.Show(ex.Message.ToString + "   " + temp_argv, "GetRundspData_ErrorLoad", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Function


    ''' <summary>
    ''' Replaces the AnalyseData row of option_ID: any existing row is deleted first, then one row
    ''' of 85 values is inserted. The ID comes first, then for each of the eight groups (Normal,
    ''' Brady, Tahcy, Arrhythmia, ICF, ICP, SDF, SDP) and each channel the before value from myArr
    ''' and the after value from myArr2, then the DF and DP pairs per channel, then RP1–RP4. A
    ''' failed delete is reported, but the insert still runs.
    ''' </summary>
    Public Sub AnalyseDataStorage()
        Dim recnumb As Integer
        Dim objPublic As New clsPublic
        Dim sSql$ = ""
        recnumb = 0
        sSql = "select * from AnalyseData where 操作编号=?"
        oleDbReader = objPublic.ParamDataReader(oleDbConnection1, sSql, option_ID)
        If oleDbReader.Read Then
            sSql = "delete from AnalyseData where 操作编号=?"
            recnumb = objPublic.ParamExecuteNonQuery(oleDbConnection1, sSql, option_ID)
            If recnumb < 1 Then
                MsgBox("删除记录出错！")
            End If
        End If

        Dim values As New List(Of Object)
        values.Add(option_ID)
        ' col picks the group and ch the channel, with before and after side by side, giving
        ' NormalB1, NormalA1, NormalB2 and so on.
        For col As Integer = 0 To 7
            For ch As Integer = 0 To 3
                values.Add(myArr(ch, col))
                values.Add(myArr2(ch, col))
            Next
        Next
        For ch As Integer = 0 To 3
            values.Add(CStr(BeforeEat_cpm(ch)))
            values.Add(CStr(AfterEat_cpm(ch)))
        Next
        For ch As Integer = 0 To 3
            values.Add(CStr(BeforeEat_ds(ch)))
            values.Add(CStr(AfterEat_ds(ch)))
        Next
        For ch As Integer = 0 To 3
            values.Add(CStr(RP(ch)))
        Next

        ' The placeholder list is generated from values.Count, so the two always agree in number,
        ' but the column list is fixed: adding a value needs a matching column here.
        sSql = "insert into AnalyseData (操作编号,NormalB1,NormalA1,NormalB2,NormalA2,NormalB3,NormalA3,NormalB4,NormalA4" + _
               ",BradyB1,BradyA1,BradyB2,BradyA2,BradyB3,BradyA3,BradyB4,BradyA4" + _
                ",TahcyB1,TahcyA1,TahcyB2,TahcyA2,TahcyB3,TahcyA3,TahcyB4,TahcyA4" + _
                ",ArrhythmiaB1,ArrhythmiaA1,ArrhythmiaB2,ArrhythmiaA2,ArrhythmiaB3,ArrhythmiaA3,ArrhythmiaB4,ArrhythmiaA4" + _
                ",ICFB1,ICFA1,ICFB2,ICFA2,ICFB3,ICFA3,ICFB4,ICFA4" + _
                ",ICPB1,ICPA1,ICPB2,ICPA2,ICPB3,ICPA3,ICPB4,ICPA4" + _
                ",SDFB1,SDFA1,SDFB2,SDFA2,SDFB3,SDFA3,SDFB4,SDFA4" + _
                ",SDPB1,SDPA1,SDPB2,SDPA2,SDPB3,SDPA3,SDPB4,SDPA4" + _
                ",DFB1,DFA1,DFB2,DFA2,DFB3,DFA3,DFB4,DFA4" + _
                ",DPB1,DPA1,DPB2,DPA2,DPB3,DPA3,DPB4,DPA4" + _
                ",RP1,RP2,RP3,RP4) values(" + String.Join(",", Enumerable.Repeat("?", values.Count)) + ")"
        recnumb = objPublic.ParamExecuteNonQuery(oleDbConnection1, sSql, values.ToArray())
        If recnumb < 1 Then
            MessageBox.Show("数据库数据插入出错！", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        oleDbReader.Close()

    End Sub


    ''' <summary>
    ''' Numbers and numeric text become a Single; anything else, such as "-" or DBNull, becomes 0.
    ''' Example: "12.5" gives 12.5.
    ''' </summary>
    Private Function GetArrValue(ByVal v As Object)
        Dim s As Single = 0
        If IsNumeric(v) Then
            s = Single.Parse(v)
        End If
        Return s
    End Function
    ''' <summary>
    ''' Loads the AnalyseData row of option_ID back into myArr, myArr2 and the DF, DP and RP arrays,
    ''' relying on select * returning the columns in the order AnalyseDataStorage inserts them.
    ''' Group i and zero-based channel c sit at column i * 8 + 2c + 1 for before and + 2 for after:
    ''' Brady on channel 2 is columns 11 and 12. Unselected channels get "-". Returns False with a
    ''' message when no row exists.
    ''' </summary>
    Public Function AnalyseDataRead() As Boolean
        Dim s_caocon As String
        Dim stemp As String = ""

        s_caocon = "select * from AnalyseData where  操作编号=?"
        oleDbReader = ParamDataReader(oleDbConnection1, s_caocon, option_ID)
        If (oleDbReader.Read()) Then
            For i As Integer = 0 To 7
                ' With ReportNoRate set, the Arrhythmia group (i = 3) is derived per channel as
                ' 100 minus Normal, Brady and Tahcy, whose before columns for channel 1 are 1, 9
                ' and 17: 60, 20 and 15 give 5.00. A negative result becomes "0.00" and
                ' non-numeric parts count as 0. At least one of the three must be numeric,
                ' otherwise the channel shows "-"; a side with no samples keeps its previous text.
                If ReportNoRate And i = 3 Then
                    If bChannelSelectedSample(0) And (IsNumeric(oleDbReader.GetValue(1)) Or IsNumeric(oleDbReader.GetValue(9)) Or IsNumeric(oleDbReader.GetValue(17))) Then
                        If BeforeEatDataIndex > 0 Then
                            ConvettoZeroString(100.0 - GetArrValue(oleDbReader.GetValue(1)) - GetArrValue(oleDbReader.GetValue(9)) - GetArrValue(oleDbReader.GetValue(17)), stemp)
                            If IsNumeric(stemp) Then
                                If Single.Parse(stemp) >= 0 Then
                                    myArr(0, i) = stemp
                                Else
                                    myArr(0, i) = "0.00"
                                End If

                            Else
                                myArr(0, i) = "-"
                            End If
                        End If
                        If AfterEatDataIndex > 0 And (IsNumeric(oleDbReader.GetValue(2)) Or IsNumeric(oleDbReader.GetValue(10)) Or IsNumeric(oleDbReader.GetValue(18))) Then
                            ConvettoZeroString(100.0 - GetArrValue(oleDbReader.GetValue(2)) - GetArrValue(oleDbReader.GetValue(10)) - GetArrValue(oleDbReader.GetValue(18)), stemp)
                            If IsNumeric(stemp) Then
                                If Single.Parse(stemp) >= 0 Then
                                    myArr2(0, i) = stemp
                                Else
                                    myArr2(0, i) = "0.00"
                                End If
                            Else
                                myArr2(0, i) = "-"
                            End If
                        End If
                    Else
                        myArr(0, i) = "-"
                        myArr2(0, i) = "-"
                    End If
                    If bChannelSelectedSample(1) And (IsNumeric(oleDbReader.GetValue(3)) Or IsNumeric(oleDbReader.GetValue(11)) Or IsNumeric(oleDbReader.GetValue(19))) Then
                        If BeforeEatDataIndex > 0 Then
                            ConvettoZeroString(100.0 - GetArrValue(oleDbReader.GetValue(3)) - GetArrValue(oleDbReader.GetValue(11)) - GetArrValue(oleDbReader.GetValue(19)), stemp)
                            If IsNumeric(stemp) Then
                                If Single.Parse(stemp) >= 0 Then
                                    myArr(1, i) = stemp
                                Else
                                    myArr(1, i) = "0.00"
                                End If
                            Else
                                myArr(1, i) = "-"
                            End If
                        End If
                        If AfterEatDataIndex > 0 And (IsNumeric(oleDbReader.GetValue(4)) Or IsNumeric(oleDbReader.GetValue(12)) Or IsNumeric(oleDbReader.GetValue(20))) Then
                            ConvettoZeroString(100.0 - GetArrValue(oleDbReader.GetValue(4)) - GetArrValue(oleDbReader.GetValue(12)) - GetArrValue(oleDbReader.GetValue(20)), stemp)
                            If IsNumeric(stemp) Then
                                If Single.Parse(stemp) >= 0 Then
                                    myArr2(1, i) = stemp
                                Else
                                    myArr2(1, i) = "0.00"
                                End If
                            Else
                                myArr2(1, i) = "-"
                            End If
                        End If

                    Else
                        myArr(1, i) = "-"
                        myArr2(1, i) = "-"
                    End If
                    If bChannelSelectedSample(2) And (IsNumeric(oleDbReader.GetValue(5)) Or IsNumeric(oleDbReader.GetValue(13)) Or IsNumeric(oleDbReader.GetValue(21))) Then
                        If BeforeEatDataIndex > 0 Then
                            ConvettoZeroString(100.0 - GetArrValue(oleDbReader.GetValue(5)) - GetArrValue(oleDbReader.GetValue(13)) - GetArrValue(oleDbReader.GetValue(21)), stemp)
                            If IsNumeric(stemp) Then
                                If Single.Parse(stemp) >= 0 Then
                                    myArr(2, i) = stemp
                                Else
                                    myArr(2, i) = "0.00"
                                End If
                            Else
                                myArr(2, i) = "-"
                            End If
                        End If
                        If AfterEatDataIndex > 0 And (IsNumeric(oleDbReader.GetValue(6)) Or IsNumeric(oleDbReader.GetValue(14)) Or IsNumeric(oleDbReader.GetValue(22))) Then
                            ConvettoZeroString(100.0 - GetArrValue(oleDbReader.GetValue(6)) - GetArrValue(oleDbReader.GetValue(14)) - GetArrValue(oleDbReader.GetValue(22)), stemp)
                            If IsNumeric(stemp) Then
                                If Single.Parse(stemp) >= 0 Then
                                    myArr2(2, i) = stemp
                                Else
                                    myArr2(2, i) = "0.00"
                                End If
                            Else
                                myArr2(2, i) = "-"
                            End If
                        End If
                    Else
                        myArr(2, i) = "-"
                        myArr2(2, i) = "-"
                    End If
                    If bChannelSelectedSample(3) And (IsNumeric(oleDbReader.GetValue(7)) Or IsNumeric(oleDbReader.GetValue(15)) Or IsNumeric(oleDbReader.GetValue(23))) Then
                        If BeforeEatDataIndex > 0 Then
                            ConvettoZeroString(100.0 - GetArrValue(oleDbReader.GetValue(7)) - GetArrValue(oleDbReader.GetValue(15)) - GetArrValue(oleDbReader.GetValue(23)), stemp)
                            If IsNumeric(stemp) Then
                                If Single.Parse(stemp) >= 0 Then
                                    myArr(3, i) = stemp
                                Else
                                    myArr(3, i) = "0.00"
                                End If
                            Else
                                myArr(3, i) = "-"
                            End If
                        End If
                        If AfterEatDataIndex > 0 And (IsNumeric(oleDbReader.GetValue(8)) Or IsNumeric(oleDbReader.GetValue(16)) Or IsNumeric(oleDbReader.GetValue(24))) Then
                            ConvettoZeroString(100.0 - GetArrValue(oleDbReader.GetValue(8)) - GetArrValue(oleDbReader.GetValue(16)) - GetArrValue(oleDbReader.GetValue(24)), stemp)
                            If IsNumeric(stemp) Then
                                If Single.Parse(stemp) >= 0 Then
                                    myArr2(3, i) = stemp
                                Else
                                    myArr2(3, i) = "0.00"
                                End If
                            Else
                                myArr2(3, i) = "-"
                            End If
                        End If

                    Else
                        myArr(3, i) = "-"
                        myArr2(3, i) = "-"
                    End If
                Else
                    ' Without the derivation, each value is read directly and formatted to two
                    ' decimals by ConvettoZeroString.
                    If bChannelSelectedSample(0) Then
                        ConvettoZeroString(oleDbReader.GetValue(i * 8 + 1).ToString, stemp)
                        myArr(0, i) = stemp
                        ConvettoZeroString(oleDbReader.GetValue(i * 8 + 2).ToString, stemp)
                        myArr2(0, i) = stemp
                    Else
                        myArr(0, i) = "-"
                        myArr2(0, i) = "-"
                    End If
                    If bChannelSelectedSample(1) Then
                        ConvettoZeroString(oleDbReader.GetValue(i * 8 + 3).ToString, stemp)
                        myArr(1, i) = stemp
                        ConvettoZeroString(oleDbReader.GetValue(i * 8 + 4).ToString, stemp)
                        myArr2(1, i) = stemp
                    Else
                        myArr(1, i) = "-"
                        myArr2(1, i) = "-"
                    End If
                    If bChannelSelectedSample(2) Then
                        ConvettoZeroString(oleDbReader.GetValue(i * 8 + 5).ToString, stemp)
                        myArr(2, i) = stemp
                        ConvettoZeroString(oleDbReader.GetValue(i * 8 + 6).ToString, stemp)
                        myArr2(2, i) = stemp
                    Else
                        myArr(2, i) = "-"
                        myArr2(2, i) = "-"
                    End If
                    If bChannelSelectedSample(3) Then
                        ConvettoZeroString(oleDbReader.GetValue(i * 8 + 7).ToString, stemp)
                        myArr(3, i) = stemp
                        ConvettoZeroString(oleDbReader.GetValue(i * 8 + 8).ToString, stemp)
                        myArr2(3, i) = stemp
                    Else
                        myArr(3, i) = "-"
                        myArr2(3, i) = "-"
                    End If

                End If
            Next

            ' After the 64 group columns come the DF pairs at 65 + 2i and 66 + 2i, the DP pairs at
            ' 73 + 2i and 74 + 2i, and RP at 81 + i.
            For i As Integer = 0 To 3
                If bChannelSelectedSample(i) Then
                    BeforeEat_cpm(i) = oleDbReader.GetValue(8 * 8 + i * 2 + 1)
                    AfterEat_cpm(i) = oleDbReader.GetValue(8 * 8 + i * 2 + 2)
                End If
            Next
            For i As Integer = 0 To 3
                If bChannelSelectedSample(i) = False Then
                    Continue For
                End If
                BeforeEat_ds(i) = oleDbReader.GetValue(9 * 8 + i * 2 + 1)
                AfterEat_ds(i) = oleDbReader.GetValue(9 * 8 + i * 2 + 2)
            Next
            For i As Integer = 0 To 3
                If bChannelSelectedSample(i) = False Then
                    Continue For
                End If
                RP(i) = oleDbReader.GetValue(10 * 8 + i + 1)

            Next
            Return True
        Else
            MessageBox.Show("记录未找到，请先用运行谱分析获取数据！", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
    End Function


    ''' <summary>
    ''' Formats a value as text with two decimals in t: ".5" becomes "0.50" and " 12.3" becomes
    ''' "12.30"; text of only spaces becomes "". An empty string throws in Substring, so the error
    ''' box appears and t stays "0"; non-numeric text such as "-" throws in CSng and t keeps the
    ''' trimmed text.
    ''' </summary>
    Private Sub ConvettoZeroString(ByVal _str As String, ByRef t As String)
        t = "0"
        Try
            If _str.Substring(0, 1) = "." Then
                t = "0" + _str
            Else
                t = Trim(_str)
            End If
            If t = "" Then
                t = ""
            Else
                t = Format(CSng(Trim(t)), "0.00")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString + ex.StackTrace.ToString, "ConvettoZeroString_ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Copies columns 5 and 6 of the DiagnoseReport row for option_ID into diagnose_result and
    ''' doctor_advice; with no row both keep their previous values.
    ''' </summary>
    Public Sub DiagnoseResultRead()
        Dim sdiagnose As String
        sdiagnose = "select * from DiagnoseReport where  操作编号=?"
        oleDbReader = ParamDataReader(oleDbConnection1, sdiagnose, option_ID)
        If (oleDbReader.Read) Then
            diagnose_result = oleDbReader.GetValue(5)
            doctor_advice = oleDbReader.GetValue(6)
        End If
    End Sub


    ''' <summary>
    ''' Reads the picture row of option_ID, where columns 1–4 hold one image per channel. For each
    ''' selected channel the raw value goes into pictb1–4 and a MemoryStream over the same bytes
    ''' into pict1–4. Returns False when no row exists.
    ''' </summary>
    Public Function PictureRead() As Boolean

        Dim s_piccaocon As String
        Dim tempbytes() As Byte

        s_piccaocon = "select * from picture where  操作编号=?"
        oleDbReader = ParamDataReader(oleDbConnection1, s_piccaocon, option_ID)

        If oleDbReader.Read Then
            If bChannelSelectedSample(0) Then
                pictb1 = oleDbReader.GetValue(1)
            End If
            If bChannelSelectedSample(1) Then
                pictb2 = oleDbReader.GetValue(2)
            End If
            If bChannelSelectedSample(2) Then
                pictb3 = oleDbReader.GetValue(3)
            End If
            If bChannelSelectedSample(3) Then
                pictb4 = oleDbReader.GetValue(4)
            End If

            If bChannelSelectedSample(0) Then
                tempbytes = oleDbReader.GetValue(1)
                pict1 = New MemoryStream(tempbytes)
            End If
            If bChannelSelectedSample(1) Then
                tempbytes = oleDbReader.GetValue(2)
                pict2 = New MemoryStream(tempbytes)
            End If
            If bChannelSelectedSample(2) Then
                tempbytes = oleDbReader.GetValue(3)
                pict3 = New MemoryStream(tempbytes)
            End If
            If bChannelSelectedSample(3) Then
                tempbytes = oleDbReader.GetValue(4)
                pict4 = New MemoryStream(tempbytes)
            End If

            Return True
        Else
            Return False

        End If

    End Function

    ''' <summary>
    ''' MedIni\SystemCollocate holds a label line and a number. Returns True while the number is
    ''' below 1201; a missing file is created with 1000 and also gives True. The MedIni folder must
    ''' exist, since CreateText is not guarded here.
    ''' </summary>
    Public Function SystemCollocateRead() As Boolean
        If File.Exists(Application.StartupPath & "\MedIni\SystemCollocate") Then
            Dim sr As StreamReader
            sr = File.OpenText(Application.StartupPath & "\MedIni\SystemCollocate")
            Dim stemp As String = sr.ReadLine
            system_Version = sr.ReadLine
            sr.Close()
            If system_Version < 1201 Then
                Return True
            Else
                Return False
            End If
        Else
            Dim sw As StreamWriter
            sw = File.CreateText(Application.StartupPath & "\MedIni\SystemCollocate")
            If File.Exists(Application.StartupPath & "\MedIni\SystemCollocate") Then
                sw.WriteLine("Version")
                sw.WriteLine("1000")
                sw.Close()
                Return True
            Else

            End If
        End If
    End Function

    ''' <summary>
    ''' Sets the number in MedIni\SystemCollocate to 1201, after which SystemCollocateRead returns
    ''' False. Only an existing file is rewritten; without one nothing is written and the result is
    ''' False.
    ''' </summary>
    Public Function SystemCollocateWrite() As Boolean
        If File.Exists(Application.StartupPath & "\MedIni\SystemCollocate") Then
            File.Delete(Application.StartupPath & "\MedIni\SystemCollocate")

            Dim sw As StreamWriter
            sw = File.CreateText(Application.StartupPath & "\MedIni\SystemCollocate")
            If File.Exists(Application.StartupPath & "\MedIni\SystemCollocate") Then
                sw.WriteLine("Version")
                sw.WriteLine("1201")
                sw.Close()
                Return True
            Else

            End If
        Else
        End If
    End Function


    ''' <summary>
    ''' Fills PNUMBER with the trimmed lines of MedIni\TJPNUMBER.txt, growing it one slot per line.
    ''' A missing or empty file leaves PNUMBER as passed in.
    ''' </summary>
    Public Sub ReadTJPNUMBER_TEXT(ByRef PNUMBER() As String)

        Try
            Dim sPath As String = Application.StartupPath & "\MedIni\TJPNUMBER.txt"
            If File.Exists(sPath) Then
                Dim br As StreamReader
                Dim i As Integer
                br = File.OpenText(sPath)
                i = 0
                While Not br.EndOfStream
                    ReDim Preserve PNUMBER(i)
                    PNUMBER(i) = Trim(br.ReadLine.ToString)
                    i += 1
                End While
                br.Close()

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "读取配置文件异常")
        End Try
    End Sub

    ''' <summary>
    ''' Accepts one or more characters, none of which is / : * ? " &lt; &gt; or |: "report1" gives
    ''' True, while "a:b" and the empty string give False.
    ''' </summary>
    Public Function IsValidFileName(ByVal fileName As String) As Boolean
        Dim r As Regex = New Regex("^[^\/:*?""<>|]+$")
        Return r.IsMatch(fileName)
    End Function

    '是否为数字
    Public Function isNumbericValue(ByVal value As String) As Boolean
        ' Every part of the pattern is optional, so besides "12.5", "-3" and ".5" it also accepts
        ' "", "+" and "."; "1e3" and "1,5" fail.
        Return Regex.IsMatch(value, "^[+-]?\d*[.]?\d*$")
    End Function

    ''' <summary>
    ''' Replaces each non-numeric entry from istart to length, inclusive, with the entry before it,
    ''' so a run of bad entries takes the last good value: {"1", "x", "y", "4"} with istart 1 and
    ''' length 3 becomes {"1", "1", "1", "4"}. istart must be at least 1.
    ''' </summary>
    Public Sub stringConvertSingle(ByRef value() As String, ByVal istart As Integer, ByVal length As Integer)
        For i As Integer = istart To length
            If (isNumbericValue(value(i)) = False) Then
                value(i) = value(i - 1)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds the two hardware verdicts from the values HardwareParameterAnalyse left, and only
    ''' when Stability_End is set; otherwise it returns False and leaves both outputs unchanged.
    ''' </summary>
    Public Function DiagnoseHardwareReport(ByRef szRecoveryRatio_result As String, ByRef szStability_result As String) As Boolean
        '生成新属性输出结果
        If Stability_End Then
            ' Lines end in vbLf, as the conclusion's does: a RichTextBox on Mono breaks no line at a lone vbCr.
            RecoveryRatio_result = "标准数据长度：" + (CollectionTime * 10).ToString + "；" + vbLf + "实际数据长度：" + r_DisplayDataIndex.ToString + "；" + vbLf + "采样频率：" + RecoveryRatio.ToString
            ' The sampling passes when RecoveryRatio lies within 0.2 of 10: 9.85 passes, 10.25
            ' fails.
            If Math.Abs(RecoveryRatio - 10) > 0.2 Then
                RecoveryRatio_result += "；" + vbLf + "结论：采样不合格，请检察硬件。"
            Else
                RecoveryRatio_result += "；" + vbLf + "结论：采样合格。"
            End If
            szRecoveryRatio_result = RecoveryRatio_result
            ' A channel passes when its Stability is 10 or less. Stability_result is appended to
            ' without being cleared here, so a second call adds four more verdicts after the
            ' first.
            For i As Integer = 0 To 3
                If Stability(i) > 10 Then
                    Stability_result += "第" & (i + 1).ToString & "道稳定度不合格"
                Else
                    Stability_result += "第" & (i + 1).ToString & "道稳定度合格"
                End If
                If i <> 3 Then
                    Stability_result += "；" + vbLf
                End If
            Next
            szStability_result = Stability_result
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Chooses the normal range and a third value by signal_type: 0 uses NormalPLow/NormalPHigh, 1
    ''' uses NormalPLow2/NormalPHigh2, and 2 uses the first range for channels 1 and 2 and the
    ''' second for 3 and 4. With animal_type 0, sChaofz is 9 for the first range and 30 for the
    ''' second; any other animal_type gives 12. Any other signal_type leaves the ByRef values as
    ''' passed, apart from the rounding.
    ''' </summary>
    Public Sub SetHzRange(ByVal iChannel As Integer, ByRef sNormalPLow As Single, ByRef sNormalPHigh As Single, ByRef sChaofz As Single)
        Select Case signal_type
            Case 0
                sNormalPLow = NormalPLow
                sNormalPHigh = NormalPHigh
                If animal_type = 0 Then
                    sChaofz = 9
                Else
                    sChaofz = 12
                End If
            Case 1
                sNormalPLow = NormalPLow2
                sNormalPHigh = NormalPHigh2
                If animal_type = 0 Then
                    sChaofz = 30
                Else
                    sChaofz = 12
                End If
            Case 2
                If iChannel <= 2 Then
                    sNormalPLow = NormalPLow
                    sNormalPHigh = NormalPHigh
                    If animal_type = 0 Then
                        sChaofz = 9
                    Else
                        sChaofz = 12
                    End If
                Else
                    sNormalPLow = NormalPLow2
                    sNormalPHigh = NormalPHigh2
                    If animal_type = 0 Then
                        sChaofz = 30
                    Else
                        sChaofz = 12
                    End If
                End If
        End Select
        ' Rounding to one decimal lets each bound equal one of the tenth-step tick values DrawDsp
        ' compares against when drawing the range lines; 2.04 becomes 2.0.
        sNormalPHigh = Math.Round(sNormalPHigh, 1)
        sNormalPLow = Math.Round(sNormalPLow, 1)
        sChaofz = Math.Round(sChaofz, 1)
    End Sub
    ''' <summary>
    ''' Reads MedIni/FirParameter, one value per line in the order filter type, window type, order,
    ''' lower, upper; Readfile_data reads the same five settings from an "a" recording in another
    ''' order. Values that do not convert throw to the caller.
    ''' </summary>
    Public Sub ReadFirParameter()
        If File.Exists(Application.StartupPath & "/MedIni/FirParameter") Then
            Dim sr As StreamReader = File.OpenText(Application.StartupPath & "/MedIni/FirParameter")
            m_nFilterType = CInt(sr.ReadLine)
            m_nWindowType = CInt(sr.ReadLine)
            m_nFilterOrder = CInt(sr.ReadLine)
            m_dblWl = CSng(sr.ReadLine)
            m_dblWh = CSng(sr.ReadLine)
            sr.Close()
        End If

    End Sub
    ''' <summary>
    ''' Copies samples _start to _end - 1 of channel iChannel into _retSignal, which is sized _end -
    ''' _start + 1, so its last slot stays 0: 100 and 105 give five samples in slots 0–4. A negative
    ''' start, or an end past r_DisplayDataIndex, returns False without touching _retSignal.
    ''' </summary>
    Public Function getAnalysisSignal(ByVal _pSignal(,) As Single, ByVal _start As Integer, ByVal _end As Integer, ByRef _retSignal() As Single, ByVal iChannel As Integer) As Boolean
        If (_start < 0 Or _end > r_DisplayDataIndex) Then
            Return False
        End If
        Dim i As Integer
        Dim idex As Integer = _end - _start
        ReDim _retSignal(idex)
        i = 0
        For k As Integer = _start To _end - 1
            _retSignal(i) = _pSignal(iChannel, k)
            i += 1
        Next
        Return True
    End Function

    ''' <summary>
    ''' Draws a spectrum chart into a new bitmap that the caller owns: a cpm axis from 0 to 30, a dB
    ''' axis from +50 to -50 centred vertically, vertical lines at the range bounds from SetHzRange,
    ''' the first curve in blue and, with more than 1200 after-meal samples, a second in red.
    ''' FindPeak finds each curve's peak inside the range; its dB and cpm, rounded to two decimals,
    ''' go into _outDsp and _outHz at index 0 and 1, so both need two slots when the second curve is
    ''' drawn.
    ''' </summary>
    Public Function DrawDsp(ByVal ichannel As Integer, ByVal x As Integer, ByVal y As Integer, ByVal iWidth As Integer, ByVal iHeight As Integer, ByVal pdata() As Single, ByVal pdatalength As Integer, ByVal f() As Single, ByVal pdata2() As Single, ByVal f2() As Single, ByRef _outDsp() As Single, ByRef _outHz() As Single) As Bitmap
        Dim m_Bitmap As Bitmap = New Bitmap(iWidth, iHeight)
        Dim m_G As Graphics = Graphics.FromImage(m_Bitmap)
        m_G.PixelOffsetMode = Drawing2D.PixelOffsetMode.Half
        m_G.SmoothingMode = Drawing2D.SmoothingMode.HighSpeed
        m_G.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
        m_G.FillRectangle(Brushes.White, New Rectangle(0, 0, iWidth, iHeight))
        Dim Min_f, Max_f As Single
        Dim s_maxdb, s_maxcpm, si_maxdb, si_maxcpm As Single
        Dim iPeak1, iPeak2 As Integer
        Dim ytemp As Integer
        Dim jump_rate, jump_rate2 As Double

        Dim cpm As Integer = 30
        Dim db As Integer = 50
        Dim DminDB As Integer = -50
        Dim DrawGridHeight As Integer = 30

        ' Scales keep a 30-pixel margin on every side: width 660 gives (660 - 60) / 30 = 20 pixels
        ' per cpm and 2 per tenth; height 260 gives 200 / 100 = 2 pixels per dB, with 0 dB at y =
        ' 130.
        jump_rate = (iWidth - DrawGridHeight * 2) / cpm
        jump_rate2 = (iHeight - DrawGridHeight * 2) / (db + Math.Abs(DminDB))

        Dim Draw_point_x_start As Integer = DrawGridHeight
        Dim Draw_point_y_start As Integer = CInt((iHeight - DrawGridHeight * 2) / 2) + DrawGridHeight
        Dim DrawDot As Point = New Point(DrawGridHeight, Draw_point_y_start)

        Dim tChannel As Integer
        Dim wid As Integer
        tChannel = ichannel + 1
        Dim sNormalPLow, sNormalPHigh, ss As Single
        SetHzRange(tChannel, sNormalPLow, sNormalPHigh, ss)
        FindPeak(pdata, f, sNormalPLow, sNormalPHigh, s_maxdb, s_maxcpm, iPeak1)
        _outDsp(0) = Math.Round(s_maxdb, 2)
        _outHz(0) = Math.Round(s_maxcpm, 2)
        If AfterEatDataIndex > 1200 Then
            FindPeak(pdata2, f2, sNormalPLow, sNormalPHigh, si_maxdb, si_maxcpm, iPeak2)
            _outDsp(1) = Math.Round(si_maxdb, 2)
            _outHz(1) = Math.Round(si_maxcpm, 2)
        End If

        wid = CInt(iWidth - DrawGridHeight * 2)

        Dim xlen As Integer = iHeight - DrawGridHeight * 2
        Dim fontDSP As Font = New Font("Times New Roman", 10, FontStyle.Regular)
        Dim pen_db_cpm As Pen = New Pen(Color.Black, 1.0)
        Dim inten As Integer = 3
        Dim Sd_inten As Integer = 5
        Dim i As Integer

        m_G.DrawLine(pen_db_cpm, Draw_point_x_start, Draw_point_y_start, wid + DrawGridHeight, Draw_point_y_start)
        m_G.DrawString("CPM", New Font("Times New Roman", 10, FontStyle.Regular), Brushes.Black, CSng(wid + DrawGridHeight), CSng(Draw_point_y_start + 10))

        Dim jump_rate3 As Double = jump_rate / 10

        For i = 0 To cpm Step 1
            Dim xi As Integer = CInt(Draw_point_x_start + (i * jump_rate))
            m_G.DrawLine(pen_db_cpm, xi, Draw_point_y_start, xi, (Draw_point_y_start + Sd_inten))
            If i > 0 Then
                m_G.DrawString(i.ToString(), fontDSP, Brushes.Black, xi - 10, CSng(Draw_point_y_start + Sd_inten))
            End If
            If i >= cpm Then
                Exit For
            End If
            For j As Integer = 0 To 9
                m_G.DrawLine(System.Drawing.Pens.Black, CInt(xi + j * jump_rate3), Draw_point_y_start, CInt(xi + j * jump_rate3), Draw_point_y_start + inten)
                Dim m_hz As Single = i + (j / 10)
                ' A full-height line marks each range bound that equals this tick's value exactly,
                ' which SetHzRange's rounding to one decimal allows.
                If sNormalPHigh = m_hz Or sNormalPLow = m_hz Then
                    m_G.DrawLine(New Pen(Color.Black, 1.0), CInt(xi + j * jump_rate3), DrawGridHeight, CInt(xi + j * jump_rate3), iHeight - DrawGridHeight)
                End If
            Next
        Next

        m_G.DrawLine(pen_db_cpm, Draw_point_x_start, DrawGridHeight, Draw_point_x_start, ((iHeight - DrawGridHeight * 2) + DrawGridHeight))
        m_G.DrawString("dB", New Font("Times New Roman", 10, FontStyle.Regular), Brushes.Black, CSng(Draw_point_x_start), CSng(DrawGridHeight - 10))
        For i = 0 To db Step 1
            Dim yi As Integer = CInt(Draw_point_y_start - (i * jump_rate2))
            If (i Mod 5 = 0) Then
                m_G.DrawLine(pen_db_cpm, Draw_point_x_start, yi, Draw_point_x_start - Sd_inten, yi)
                m_G.DrawString(i.ToString(), fontDSP, Brushes.Black, CSng(Draw_point_x_start - Sd_inten - 15), CSng(yi - 8))
            Else
                m_G.DrawLine(pen_db_cpm, Draw_point_x_start, yi, Draw_point_x_start - inten, yi)
            End If
        Next
        For i = 0 To Math.Abs(DminDB) Step 1
            Dim yi As Integer = CInt(Draw_point_y_start + (i * jump_rate2))
            If (i Mod 5 = 0) Then
                m_G.DrawLine(pen_db_cpm, Draw_point_x_start, yi, Draw_point_x_start - Sd_inten, yi)
                m_G.DrawString(i.ToString(), fontDSP, Brushes.Black, CSng(Draw_point_x_start - Sd_inten - 15), CSng(yi - 8))
            Else
                m_G.DrawLine(pen_db_cpm, Draw_point_x_start, yi, Draw_point_x_start - inten, yi)
            End If
        Next

        ' After the loop Min_f holds the data maximum and Max_f the minimum; the clamps then widen
        ' them to at least 50 and at most -50, so data within ±50 dB gets the same 2 pixels per dB
        ' as the axis in the example above, and larger peaks shrink the scale.
        Min_f = -100.0
        Max_f = 1000.0

        For i = 0 To pdatalength - 1
            Min_f = Math.Max(Min_f, pdata(i))
            Max_f = Math.Min(Max_f, pdata(i))
        Next

        Dim pend As Pen = New Pen(Color.Blue, 2)
        Dim pens As Pen = New Pen(Color.Red, 2)

        If (Min_f < db) Then
            Min_f = db
        End If
        If (Max_f > DminDB) Then
            Max_f = DminDB
        End If

        Dim uphz As Double = (iHeight - DrawGridHeight * 2) / (Min_f - Max_f)
        ' Only the first half of pdata is drawn, spread across the plot width: pdatalength 256 and
        ' width 660 give 600 / 128 = 4.6875 pixels per point. The second curve reuses this spacing
        ' and the first curve's vertical scale.
        Dim jump_x As Double = (iWidth - DrawGridHeight * 2) / (pdatalength / 2)
        For j As Integer = 0 To (pdatalength / 2 - 2) Step 1
            If CInt(Draw_point_x_start + jump_x * (j + 1)) > iWidth - DrawGridHeight Then
                Exit For
            End If
            If j = iPeak1 Then
                m_G.DrawEllipse(System.Drawing.Pens.Red, New Rectangle(CInt(Draw_point_x_start + jump_x * j) - 4, CInt(Draw_point_y_start - pdata(j) * uphz) - 4, 9, 9))
                ytemp = CInt(Draw_point_y_start - pdata(j) * uphz) - 18
                m_G.DrawString("(" + s_maxdb.ToString("0.0") + "dB," + s_maxcpm.ToString("0.0") + "cpm)", fontDSP, Brushes.Blue, CInt(Draw_point_x_start + jump_x * j) - 4, ytemp)
            End If
            m_G.DrawLine(pend, CInt(Draw_point_x_start + jump_x * j), CInt(Draw_point_y_start - pdata(j) * uphz), CInt(Draw_point_x_start + jump_x * (j + 1)), CInt(Draw_point_y_start - pdata(j + 1) * uphz))
        Next

        If AfterEatDataIndex > 1200 Then
            For j As Integer = 0 To (pdatalength / 2 - 2) Step 1
                If j = iPeak2 Then
                    m_G.DrawEllipse(System.Drawing.Pens.DarkRed, New Rectangle(CInt(Draw_point_x_start + jump_x * j) - 4, CInt(Draw_point_y_start - pdata2(j) * uphz) - 4, 9, 9))
                    ' The second label is placed 10 pixels above the first one's position.
                    Dim ytemp2 As Integer = ytemp - 10
                    m_G.DrawString("(" + si_maxdb.ToString("0.0") + "dB," + si_maxcpm.ToString("0.0") + "cpm)", fontDSP, Brushes.Red, CInt(Draw_point_x_start + jump_x * j) - 4, ytemp2)
                End If
                m_G.DrawLine(pens, CInt(Draw_point_x_start + jump_x * j), CInt(Draw_point_y_start - pdata2(j) * uphz), CInt(Draw_point_x_start + jump_x * (j + 1)), CInt(Draw_point_y_start - pdata2(j + 1) * uphz))
            Next
        End If

        ' Only the Graphics is disposed; the returned bitmap stays alive for the caller.
        m_G.Dispose()
        GC.Collect()
        Return m_Bitmap
    End Function


    ''' <summary>
    ''' Interpolates _origListPoint into _interListPoint with a cubic blend of four neighbouring
    ''' points at t = 0, 0.05, …, 0.5. The weights a, b, c and d sum to 1 for every t; at t = 0 only
    ''' b is 1 and at t = 0.5 only c is 1, so each segment runs from the second of its four points
    ''' to the third. The first segment takes its Y values from the last, first, second and third
    ''' points and spaces X evenly from point 0 to point 1; the last segment wraps to point 0 for
    ''' its fourth neighbour.
    ''' </summary>
    Private Sub SmoothLine()
        _interListPoint.Clear()
        '插值点个数 此处取点个数
        Dim k As Integer = 10
        Dim t As Single
        '每次跨越的自变量 x 的距离
        Dim l As Single = 0.5 / k
        Dim b As Single
        Dim a As Single
        Dim c As Single
        Dim d As Single
        Dim xx As Single
        Dim yy As Single
        '每个点与下一点之间的平均个数
        Dim rang As Single = CSng((_origListPoint(1).X - _origListPoint(0).X) / 10) '10即是所分成的份数
        For i As Integer = 0 To k
            t = i * l
            a = CSng(4 * t * t - t - 4 * t * t * t)
            b = CSng(1 - 10 * t * t + 12 * t * t * t)
            c = CSng(t + 8 * t * t - 12 * t * t * t)
            d = (4 * t * t * t - 2 * t * t)

            yy = a * _origListPoint(_origListPoint.Count - 1).Y + b * _origListPoint(0).Y + c * _origListPoint(1).Y + d * _origListPoint(2).Y
            xx = _origListPoint(0).X + rang * i

            _interListPoint.Add(New PointF(xx, yy))
        Next
        ' Inner segments run from point i + 1 to point i + 2; with 11 points per segment, n
        ' control points yield 11 * (n - 1) points in all.
        For i As Integer = 0 To _origListPoint.Count - 4
            For j As Integer = 0 To k
                t = j * l
                a = CSng(4 * t * t - t - 4 * t * t * t)
                b = CSng(1 - 10 * t * t + 12 * t * t * t)
                c = CSng(t + 8 * t * t - 12 * t * t * t)
                d = (4 * t * t * t - 2 * t * t)

                xx = a * _origListPoint(i).X + b * _origListPoint(i + 1).X + c * _origListPoint(i + 2).X + d * _origListPoint(i + 3).X
                yy = a * _origListPoint(i).Y + b * _origListPoint(i + 1).Y + c * _origListPoint(i + 2).Y + d * _origListPoint(i + 3).Y
                _interListPoint.Add(New PointF(xx, yy))
            Next
        Next
        For i As Integer = 0 To k
            t = i * l
            a = CSng(4 * t * t - t - 4 * t * t * t)
            b = CSng(1 - 10 * t * t + 12 * t * t * t)
            c = CSng(t + 8 * t * t - 12 * t * t * t)
            d = (4 * t * t * t - 2 * t * t)

            xx = a * _origListPoint(_origListPoint.Count - 3).X + b * _origListPoint(_origListPoint.Count - 2).X + c * _origListPoint(_origListPoint.Count - 1).X + d * _origListPoint(0).X
            yy = a * _origListPoint(_origListPoint.Count - 3).Y + b * _origListPoint(_origListPoint.Count - 2).Y + c * _origListPoint(_origListPoint.Count - 1).Y + d * _origListPoint(0).Y
            _interListPoint.Add(New PointF(xx, yy))
        Next

        ReDim _interPoints(_interListPoint.Count)
        For i As Integer = 0 To _interListPoint.Count - 1

            _interPoints(i) = _interListPoint(i)

        Next
    End Sub

    ''' <summary>
    ''' Finds the highest strict local maximum of _data whose frequency f(i) * 60 lies within
    ''' [_LowF, _HighF], searching indices 1 to f.Length / 2 - 2. A point qualifies only when it is
    ''' above both neighbours, which pBefore &gt; 0 with a positive product ensures. fPeak gets its
    ''' value, iPeak its index and fFre its f * 60; with no candidate all three are 0. Example: f(i)
    ''' 0.05 gives 3.0, inside a 2.0–4.0 range.
    ''' </summary>
    Public Sub FindPeak(ByVal _data() As Single, ByVal f() As Single, ByVal _LowF As Single, ByVal _HighF As Single, ByRef fPeak As Single, ByRef fFre As Single, ByRef iPeak As Integer)
        Dim pOrder As Integer
        pOrder = CInt(f.Length / 2)
        Dim iCount As Integer = 0
        Dim ipBefore() As Single
        Dim ipAfter As Integer
        Dim pBefore, pAfter, pMult, pAmmount As Single
        ReDim ipBefore(pOrder)
        For i As Integer = 1 To pOrder - 2
            pAmmount = f(i) * 60
            If pAmmount >= _LowF And pAmmount <= _HighF Then
                pBefore = _data(i) - _data(i - 1)
                pAfter = _data(i) - _data(i + 1)
                pMult = pBefore * pAfter
                ' Candidate indices are stored from slot 0 on; since i starts at 1, a 0 left in
                ' ipBefore marks an unused slot.
                If pMult > 0 And pBefore > 0 Then
                    ipBefore(iCount) = i
                    iCount += 1
                End If
            End If
        Next
        fPeak = 0
        iPeak = 0
        If iCount > 0 Then
            ipAfter = CInt(ipBefore(0))
        Else
            fPeak = 0
            iPeak = 0
            fFre = 0
            Exit Sub
        End If
        Dim temppeak As Single = -1000
        For i As Integer = 0 To pOrder - 1
            If Not (ipBefore(i) = 0) Then
                ipAfter = CInt(ipBefore(i))
                ' <= lets the later of equal peaks win.
                If temppeak <= _data(ipAfter) Then
                    temppeak = _data(ipAfter)
                    fPeak = _data(ipAfter)
                    iPeak = ipAfter
                End If
            End If
        Next
        fFre = f(iPeak) * 60
    End Sub

    Public Function GetElectroonDiagnosis() As String
        Dim s_type As String = ""
        Dim i_c_eventnum As Integer = 0
        Dim b_c_eventnum As Single = 0
        Dim bPower As Single = 0
        Dim aPower As Single = 0
        Dim aPowerAfter As Single = 0
        Dim i_beg As Integer = 0
        Dim ii_end As Integer = 0
        Dim i As Integer
        Dim rateEa As Single
        Select Case signal_type
            Case 0
                Return s_type
            Case 1
                i_beg = 0
                ii_end = 3
            Case 2

                i_beg = 2
                ii_end = 3
        End Select
        i_c_eventnum = 0
        For i = i_beg To ii_end
            If bChannelSelectedSample(i) Then
                bPower += BeforeEat_cpm(i)
                aPower += BeforeEat_ds(i)
                i_c_eventnum += 1
            End If
        Next
        Dim signal_result As String = ""
        If (i_c_eventnum <= 0) Then
            s_type = ""
            Return s_type
        End If
        bPower /= i_c_eventnum
        aPower /= i_c_eventnum
        signal_result = "正常"
        If (bPower >= NormalPLow2 And bPower <= NormalPHigh2) Then
            signal_result = "正常"
        ElseIf (bPower < NormalPLow2) Then
            signal_result = "异常"
        ElseIf (bPower > NormalPHigh2) Then
            signal_result = "异常"

        End If
        Dim hz_result As String
        hz_result = bPower.ToString("0.0")

        Dim p_result, szResult As String

        p_result = NormalPLow2.ToString() + "~" + NormalPHigh2.ToString()

        szResult = ReportResultRead("肠电", "餐前")
        If Not (szResult Is Nothing) Then
            s_type = "餐前" + vbCr + "    " + szResult.Replace("@M", signal_result).Replace("@L", hz_result).Replace("@P", p_result).Replace(vbCr, "").Replace(vbLf, "")
        End If
        ' The after-meal part runs only with more than 1200 after-meal samples and repeats the
        ' same steps on AfterEat_cpm.
        If AfterEatDataIndex > 1200 Then
            i_c_eventnum = 0
            For i = i_beg To ii_end
                If bChannelSelectedSample(i) Then

                    b_c_eventnum += AfterEat_cpm(i)
                    aPowerAfter += AfterEat_ds(i)
                    i_c_eventnum += 1
                End If
            Next
            If (i_c_eventnum <= 0) Then
                s_type = ""
                Return s_type
            End If
            b_c_eventnum /= i_c_eventnum
            aPowerAfter /= i_c_eventnum
            If (b_c_eventnum >= NormalPLow2 And b_c_eventnum <= NormalPHigh2) Then
                signal_result = "正常"
            ElseIf (b_c_eventnum < NormalPLow2) Then
                signal_result = "异常"
            ElseIf (b_c_eventnum > NormalPHigh2) Then
                signal_result = "异常"
            End If

            hz_result = b_c_eventnum.ToString("0.0")

            p_result = NormalPLow2.ToString() + "~" + NormalPHigh2.ToString()

            szResult = ReportResultRead("肠电", "餐后")
            If Not (szResult Is Nothing) Then
                s_type += vbCr + "餐后" + vbCr + "    " + szResult.Replace("@M", signal_result).Replace("@L", hz_result).Replace("@P", p_result).Replace(vbCr, "").Replace(vbLf, "")
            End If
            ' With a zero before-meal DP average no ratio is formed; otherwise the after/before DP
            ' ratio picks one of three fixed sentences: above 1, below 1, or exactly 1.
            If aPower = 0 Then
                Return s_type
            End If

            rateEa = aPowerAfter / aPower
            If (rateEa > 1) Then
                s_type += vbCr + "功率比" + vbCr + "    " + "整体肠电餐后餐前主功率比(PR)>1.0正常，临床主要表现为餐后动力增加，表现为正常。"
            ElseIf (rateEa < 1) Then
                s_type += vbCr + "功率比" + vbCr + "    " + "整体肠电餐后餐前主功率比(PR)<1.0异常，临床主要表现为餐后动力不足，表现为异常。"
            Else
                s_type += vbCr + "功率比" + vbCr + "    " + "整体肠电餐后餐前主功率比(PR)<1.0异常，临床主要表现为餐后动力无变化，表现为异常。"
            End If
        End If
        Return s_type

    End Function

    ''' <summary>
    ''' Returns the patient field settings. With MedIni\PatientFieldSet present, each
    ''' name;require;reportShow line becomes one entry, the flags read by CBool from the True/False
    ''' text PatientFieldSetWrite produces; a line with fewer than three parts throws and the result
    ''' is Nothing. Without the file, at most the first 12 columns of the patient table become
    ''' entries, all required and shown, with the ID and name columns renamed and the two-character
    ''' height and weight columns given units.
    ''' </summary>
    Public Function PatientFieldSetRead() As List(Of patientFieldSet)
        Dim returnList As New List(Of patientFieldSet)
        Try
            Dim sFile As String = Application.StartupPath & "\MedIni\PatientFieldSet"
            Dim pFieldSet As New patientFieldSet
            If File.Exists(sFile) Then
                Dim br As StreamReader
                br = File.OpenText(sFile)
                Dim i As Integer = 0
                Dim p As New patientFieldSet
                While Not br.EndOfStream
                    p = New patientFieldSet
                    Dim temp As String = Trim(br.ReadLine.ToString)
                    Dim strArr() As String = temp.Split(";"c)
                    pFieldSet.fieldName = strArr(0)
                    pFieldSet.require = CBool(strArr(1))
                    pFieldSet.reportShow = CBool(strArr(2))
                    returnList.Add(pFieldSet)
                End While
                br.Close()
                Return returnList
            Else
                Dim selStr As String = "select * from patient"
                oleDbReader = DataReader(oleDbConnection1, selStr)
                Dim filedCount As Integer = oleDbReader.FieldCount
                If filedCount > 12 Then
                    filedCount = 12
                End If
                For colIndex As Integer = 0 To filedCount - 1
                    Dim f_flag As Boolean = False
                    Dim f_name As String = oleDbReader.GetName(colIndex).Replace("病人编号", "编号").Replace("病人名称", "姓名")
                    If f_name.Length = 2 Then
                        f_name = f_name.Replace("身高", "身高(cm)").Replace("体重", "体重(kg)")
                    End If
                    pFieldSet.fieldName = f_name
                    pFieldSet.require = True
                    pFieldSet.reportShow = True

                    returnList.Add(pFieldSet)
                Next
                oleDbReader.Close()
                Return returnList
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "读取配置文件异常")
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Replaces MedIni\PatientFieldSet with one name;require;reportShow line per entry;
    ''' concatenating a Boolean writes True or False, the text PatientFieldSetRead converts back.
    ''' Errors show a message and give False.
    ''' </summary>
    Public Function PatientFieldSetWrite(ByVal list As List(Of patientFieldSet)) As Boolean
        Try
            Dim sFile As String = Application.StartupPath & "\MedIni\PatientFieldSet"
            If File.Exists(sFile) Then
                File.Delete(sFile)

            End If
            Dim sw As StreamWriter = File.CreateText(sFile)
            If File.Exists(sFile) Then

                For Each pFieldSet As patientFieldSet In list
                    sw.WriteLine(pFieldSet.fieldName & ";" & pFieldSet.require & ";" & pFieldSet.reportShow)
                Next
                sw.Close()
                Return True
            End If


            Return False
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "写入配置文件异常")

        End Try

        Return False
    End Function

    '写入报表自定义结果胃
    Public Function ReportResultStomachWrite(ByVal list As List(Of String)) As Boolean
        ' Replaces MedIni\ReportResultStomach with one line per entry; ReportResultRead later
        ' splits these lines at the 餐前 and 餐后 marker lines.
        Try
            Dim sFile As String = Application.StartupPath & "\MedIni\ReportResultStomach"
            If File.Exists(sFile) Then
                File.Delete(sFile)

            End If
            Dim sw As StreamWriter = File.CreateText(sFile)
            If File.Exists(sFile) Then

                For Each szResult As String In list
                    sw.WriteLine(szResult)
                Next
                sw.Close()
                Return True
            End If


            Return False
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "写入配置文件异常")

        End Try

        Return False
    End Function

    '读取胃自定义报表结果
    Public Function ReportResultStomachRead() As List(Of String)
        ' Returns every line of MedIni\ReportResultStomach trimmed, or Nothing rather than an
        ' empty list when the file is missing.
        Try
            Dim returnList As New List(Of String)
            Dim sFile As String = Application.StartupPath & "\MedIni\ReportResultStomach"
            If File.Exists(sFile) Then
                Dim br As StreamReader
                br = File.OpenText(sFile)
                Dim i As Integer = 0
                Dim p As New patientFieldSet
                While Not br.EndOfStream
                    p = New patientFieldSet
                    Dim temp As String = Trim(br.ReadLine.ToString)
                    returnList.Add(temp)
                End While
                br.Close()
                Return returnList
            End If
            Return Nothing
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "读取配置文件异常")
            Return Nothing
        End Try
    End Function

    '写入报表自定义结果肠
    Public Function ReportResultIntestinesWrite(ByVal list As List(Of String)) As Boolean
        ' Same as ReportResultStomachWrite for MedIni\ReportResultIntestines, the file
        ' ReportResultRead uses for any type other than 胃电.
        Try
            Dim sFile As String = Application.StartupPath & "\MedIni\ReportResultIntestines"
            If File.Exists(sFile) Then
                File.Delete(sFile)

            End If
            Dim sw As StreamWriter = File.CreateText(sFile)
            If File.Exists(sFile) Then

                For Each szResult As String In list
                    sw.WriteLine(szResult)
                Next
                sw.Close()
                Return True
            End If


            Return False
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "写入配置文件异常")

        End Try

        Return False
    End Function

    ''' <summary>
    ''' Returns a template section: s_type 胃电 reads ReportResultStomach and any other value
    ''' ReportResultIntestines. Lines before the first 餐前 (before meal) or 餐后 (after meal) marker
    ''' form a preamble; s_eat "" returns the preamble lines joined with no separator, otherwise the
    ''' lines after the marker equal to s_eat, each ending in CRLF, up to the next marker. Example
    ''' lines Header, 餐前, A, B, 餐后, C: 餐前 gives A and B each followed by CRLF, 餐后 gives C, and ""
    ''' gives Header. A missing file gives Nothing.
    ''' </summary>
    Public Function ReportResultRead(ByVal s_type As String, ByVal s_eat As String) As String
        Dim szResult As String = ""
        Try
            Dim sFile As String = Application.StartupPath & "\MedIni\ReportResultIntestines"
            If s_type = "胃电" Then
                sFile = Application.StartupPath & "\MedIni\ReportResultStomach"
            End If

            If File.Exists(sFile) Then
                Dim br As StreamReader
                br = File.OpenText(sFile)
                Dim i As Integer = 0
                Dim eat_tag As String = ""
                Dim xtemp As String = "" '前段
                Dim wTemp As String

                While Not br.EndOfStream
                    wTemp = Trim(br.ReadLine.ToString)
                    If (wTemp = "餐前") Or (wTemp = "餐后") Then
                        eat_tag = wTemp
                    Else
                        If eat_tag = "" Then
                            xtemp += wTemp
                        End If
                        If s_eat = "" Then
                            szResult = xtemp
                        Else
                            If eat_tag = s_eat Then
                                szResult = szResult + wTemp + vbCrLf
                            End If
                        End If
                    End If
                End While

                br.Close()

                Return szResult
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "读取配置文件异常")
            Return Nothing
        End Try
        Return Nothing
    End Function
    ''' <summary>
    ''' Returns every line of MedIni\ReportResultIntestines trimmed, or Nothing when the file is
    ''' missing.
    ''' </summary>
    Public Function ReportResultIntestinesRead() As List(Of String)
        Try
            Dim returnList As New List(Of String)
            Dim sFile As String = Application.StartupPath & "\MedIni\ReportResultIntestines"
            If File.Exists(sFile) Then
                Dim br As StreamReader
                br = File.OpenText(sFile)
                Dim i As Integer = 0
                Dim p As New patientFieldSet
                While Not br.EndOfStream
                    p = New patientFieldSet
                    Dim temp As String = Trim(br.ReadLine.ToString)
                    returnList.Add(temp)
                End While
                br.Close()
                Return returnList
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "读取配置文件异常")
            Return Nothing
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Pads with spaces up to len bytes in the system default code page, where a double-byte
    ''' character counts as 2. Example: two double-byte characters (4 bytes) with len 8 get 4
    ''' spaces. A field no patient row has set (Nothing) is padded as an empty one.
    ''' </summary>
    Public Function GetSpaceString(ByVal str As String, ByVal len As Integer)
        ' A string already at or beyond len bytes is returned unchanged, never cut.
        Dim i_count As Integer = System.Text.Encoding.Default.GetByteCount(str & "")
        If (i_count < len) Then
            For i As Integer = 0 To len - i_count - 1
                str += " "
            Next
        End If
        Return str
    End Function
    ''' <summary>
    ''' Spreads a label of two or three double-byte characters to 8 bytes in the system default code
    ''' page: two characters (4 bytes) get four spaces between them, three (6 bytes) a space after
    ''' each of the first two. Other labels are returned unchanged.
    ''' </summary>
    Public Function GetLabelText(ByVal str As String)
        Dim i_count As Integer = System.Text.Encoding.Default.GetByteCount(str)
        Dim i_len As Integer = str.Length
        If i_count = 4 And i_len = 2 Then
            str = str.Substring(0, 1) + "    " + str.Substring(1, 1)
        ElseIf i_count = 6 And i_len = 3 Then
            str = str.Substring(0, 1) + " " + str.Substring(1, 1) + " " + str.Substring(2, 1)
        End If
        Return str
    End Function

    Public Function EGG_Diagnoise(ByVal m_normal As Single, ByVal m_brady As Single, ByVal m_tahcy As Single, ByVal m_arrhythima As Single, ByVal bGastria As Integer, ByRef m_OutputString As String, ByVal b_eat As Boolean, ByVal sType As String) As Boolean

        Try
            Dim szSignalRateL As String

            Dim szSignalPL As String

            Dim szParts As String
            Dim Normal_status As String

            Dim szSignalRate As String
            szParts = ""
            Normal_status = ""

            ' CInt rounds to the nearest whole number: 0.657 gives 66.
            szSignalRateL = CInt(m_normal * 100)
            '为0.7时不更改结论计算
            szSignalPL = (m_NORMALHZ * 100).ToString

            szSignalRate = ""

            If (bGastria = 0) Then
                szParts = "整体胃"
            ElseIf (bGastria = 1 Or bGastria = 2) Then
                szParts = "胃体"
            ElseIf (bGastria = 3 Or bGastria = 4) Then
                szParts = "胃窦"
            Else
                Return False
            End If

            If (b_eat) Then
                szSignalRate = ReportResultRead(sType, "餐后")
            Else
                szSignalRate = ReportResultRead(sType, "餐前")
            End If

            ' Reaching the threshold counts as normal. Below it, the largest of the three other
            ' rhythms is named.
            If (m_normal >= m_NORMALHZ) Then
                Normal_status = "正常"

            Else
                ' Ties are settled in the order brady, arrhythmia, tachy: brady 0.1, tachy 0.2 and
                ' arrhythmia 0.2 name arrhythmia.
                Dim j As Single = Math.Max(m_brady, m_tahcy)
                j = Math.Max(j, m_arrhythima)

                If (m_brady = j) Then
                    Normal_status = "异常（胃动过缓）"
                ElseIf (m_arrhythima = j) Then
                    Normal_status = "异常（胃节律紊乱）"
                ElseIf (m_tahcy = j) Then
                    Normal_status = "异常（胃动过速）"
                End If
            End If

            m_OutputString = szSignalRate.Replace("@A", szParts).Replace("@M", Normal_status).Replace("@L", szSignalRateL).Replace("@P", szSignalPL).Replace(vbCr, "").Replace(vbLf, "")

            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' For an after-meal call (beat True) forms pr = pr2 / pr1 rounded to two decimals and picks
    ''' one of three sentences by pr being above, below or equal to 1, prefixed by the part and type
    ''' text. Example: pr1 2.0 and pr2 2.5 give 1.25 and the above-1 sentence; a ratio of 1.004
    ''' rounds to 1.0 and takes the equal sentence. For any sType other than 胃电 bGastria is ignored
    ''' and the part is empty. beat False sets pr to 0 and the text to "" and returns False.
    ''' </summary>
    Public Function EGG_PR(ByVal pr1 As Single, ByVal pr2 As Single, ByRef pr As Single, ByVal beat As Boolean, ByRef m_OutputString As String, ByVal sType As String, ByVal bGastria As Integer) As Boolean
        Try
            Dim sType_b As String = ""
            Dim szParts As String = ""
            If sType = "胃电" Then
                sType_b = "餐后/餐前胃电"
                If bGastria = 0 Then
                    szParts = "整体胃"
                ElseIf bGastria = 1 Or bGastria = 2 Then
                    szParts = "胃体"
                ElseIf bGastria = 3 Or bGastria = 4 Then
                    szParts = "胃窦"

                Else
                    Return False
                End If
            Else
                sType_b = "整体肠电餐后/餐前"
            End If
            If beat Then
                ' pr1 of 0 makes pr infinite; CInt then throws and the catch returns False.
                pr = CSng(pr2 / pr1)
                pr = CInt(pr * 100) / 100
                If pr > 1 Then
                    m_OutputString = szParts + sType_b + "主功率比（PR）>1.0正常，临床主要表现为餐后动力增加，表现为正常。"
                ElseIf pr < 1 Then
                    m_OutputString = szParts + sType_b + "主功率比（PR）<1.0异常，临床主要表现为餐后动力不足，表现为异常。"
                ElseIf pr = 1 Then
                    m_OutputString = szParts + sType_b + "主功率比（PR）=1.0异常，临床主要表现为餐后动力无变化，表现为异常。"
                End If

                Return True
            Else
                pr = 0
                m_OutputString = ""
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Associates .egg files with this program under HKEY_CLASSES_ROOT: .egg points to eggfile,
    ''' whose Shell\Opend\Command value is the program path followed by "%1" in quotes. The values
    ''' are written when the command key is missing or its default value differs; a matching entry
    ''' shows no message. Any error, such as lacking rights to write HKEY_CLASSES_ROOT, is ignored.
    ''' </summary>
    Public Sub RegCreateKey()
        Try
            Dim s_rootpath As String = Application.StartupPath & "\胃电图检测与分析软件.exe"
            Dim rootregistryKey As Microsoft.Win32.RegistryKey
            rootregistryKey = My.Computer.Registry.ClassesRoot
            Dim bIscreate As Boolean = False
            Dim registryKey As Microsoft.Win32.RegistryKey = rootregistryKey.OpenSubKey("eggfile\Shell\Opend\Command")
            If registryKey Is Nothing Then
                rootregistryKey.CreateSubKey(".egg")
                rootregistryKey.CreateSubKey("eggfile\Shell\Opend\Command")
                bIscreate = True
            Else
                Dim obj2 As Object = CreateObject("WScript.Shell", "")
                Dim ret As String
                ' A RegRead path ending in a backslash returns the key's default value.
                ret = obj2.RegRead("HKEY_CLASSES_ROOT\eggfile\Shell\Opend\Command\")
                If Not (ret = s_rootpath & " ""%1""") Then
                    bIscreate = True
                End If
            End If
            If bIscreate Then
                Dim obj1 As Object = CreateObject("WScript.Shell", "")
                obj1.RegWrite("HKEY_CLASSES_ROOT\.egg\", "eggfile", "REG_SZ")
                obj1.RegWrite("HKEY_CLASSES_ROOT\eggfile\Shell\Opend\Command\", s_rootpath & " ""%1""", "REG_SZ")
                MessageBox.Show("胃电图检测文件双击打开关联成功！", "提示信息")
            End If
        Catch
        End Try
    End Sub


    ''' <summary>
    ''' Returns whole years from a birth string starting yyyyMM. The year difference minus 1 is
    ''' raised by 1 when the birth month is not after the current month, so days are ignored: born
    ''' in month 7, the age rises in month 7. A year below 1000 or a birth after now gives ""; text
    ''' too short or non-numeric shows a message and gives "".
    ''' </summary>
    Public Function GetAge(ByVal ss As String) As String
        Dim now_year As Integer
        Dim now_month As Integer
        Dim p_year As Integer
        Dim p_month As Integer
        Dim ageyear As Integer
        Try
            If Not ss = "" Then
                p_year = CInt(ss.Substring(0, 4))
                p_month = CInt(ss.Substring(4, 2))
                If p_year < 1000 Then
                    Return ""
                End If

                now_year = DateAndTime.Now.Date.Year
                now_month = DateAndTime.Now.Month
                ageyear = now_year - p_year - 1
                If p_month <= now_month Then
                    ageyear = ageyear + 1
                End If
                If ageyear < 0 Then
                    Return ""
                End If
                Return ageyear.ToString
            End If
        Catch ex As Exception
            MsgBox("出生年月输入日期不正确", vbQuestion)
            Return ""
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Returns whole months from a yyyyMMdd birth string: DateDiff counts the month boundaries
    ''' crossed, and one is taken off when the current day of month is before the birth day.
    ''' Example: born on the 15th, on the 10th three months later, gives 3 - 1 = 2. A birth day of
    ''' 29 on 28 February counts as a full month in a common year, but one is taken off in a leap
    ''' year.
    ''' </summary>
    Public Function GetAgeMonth(ByVal ss As String) As String
        Dim dtDBday As Date
        Dim dtNowday As Date
        Dim now_year As Integer
        Dim now_month As Integer
        Dim now_day As Integer
        Dim p_year As Integer
        Dim p_month As Integer
        Dim p_day As Integer
        Dim ageyear As Integer
        Try
            If Not ss = "" Then
                p_year = CInt(ss.Substring(0, 4))
                p_month = CInt(ss.Substring(4, 2))
                p_day = CInt(ss.Substring(6, 2))
                If p_year < 1000 Then
                    Return ""
                End If
                dtDBday = CDate(CStr(p_year) + "-" + CStr(p_month) + "-" + CStr(p_day))
                dtNowday = Date.Now
                ageyear = DateAndTime.DateDiff("m", dtDBday, dtNowday)


                now_day = dtNowday.Day
                now_month = dtNowday.Month
                now_year = dtNowday.Year

                If ageyear < 0 Then
                    Return ""
                End If
                If now_day < p_day Then
                    If (now_month = 2) And (p_day = 29) And (now_day = 28) Then
                        ' Gregorian leap year: divisible by 4 and not by 100, or divisible by 400.
                        If ((now_year Mod 4 = 0 And Not (now_year Mod 100 = 0)) Or now_year Mod 400 = 0) Then
                            '如果是闰年，则要减去1
                            ageyear = ageyear - 1
                        End If
                    Else
                        ageyear = ageyear - 1
                    End If

                End If
                Return ageyear.ToString
            End If
        Catch ex As Exception
            MsgBox("出生年月输入日期不正确", vbQuestion)
            Return ""
        End Try
        Return ""
    End Function

    Public Sub SaveFile_old(ByVal filename As String, Optional ByVal showmsg As Boolean = True)
        Try
            Dim file_path As String = filename
            Dim myStream As Stream
            Dim bl As Boolean
            Dim bw As BinaryWriter
            myStream = New FileStream(file_path, FileMode.Create)    'can write	
            bw = New BinaryWriter(myStream)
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

            Dim i As Integer = 0
            For i = 0 To 3
                bw.Write(r_channel_apm(i))
            Next

            bw.Write(r_filter_type)
            bw.Write(r_filter_jie)
            bw.Write(r_filter_max)
            bw.Write(r_CDtime)
            bl = True
            bw.Write(bl)
            bw.Write(r_DisplayDataIndex)
            bw.Write(BeforeEatDataIndex)
            bw.Write(AfterEatDataIndex)
            Dim x As Integer

            For x = 0 To r_DisplayDataIndex - 1
                Dim y As Integer
                For y = 0 To 3
                    bw.Write(r_DisplayData(y, x))
                Next
            Next
            bw.Write(r_Eventeat_index)
            Dim z As Integer
            For z = 0 To r_Eventeat_index - 1
                bw.Write(r_Event_eat(z))
            Next
            bw.Write(m_nFilterOrder)
            bw.Write(m_nWindowType)
            bw.Write(m_nFilterType)
            bw.Write(m_dblWh)
            bw.Write(m_dblWl)
            bw.Close()
        Catch e As Exception
            If showmsg Then
                MsgBox("文件保存出错！")
            End If
            Exit Sub
        End Try
        If showmsg Then
            MsgBox("文件保存成功！")
        End If
    End Sub

    ''' <summary>
    ''' Reads MedIni/ReportParameter. A first line that sorts below "V1.1" as text is taken as the
    ''' title of the oldest layout and nothing more is read. Otherwise it is a version tag: title,
    ''' subtitle and two integer settings follow, then an optional page size, four signature lines
    ''' from V1.2 and ReportNoRate from V1.3, each block read only while lines remain.
    ''' </summary>
    Public Sub SetReportParameter()
        If File.Exists(Application.StartupPath & "/MedIni/ReportParameter") Then
            Dim sTemp As String
            Dim sr As StreamReader = File.OpenText(Application.StartupPath & "/MedIni/ReportParameter")
            sTemp = sr.ReadLine
            If sTemp >= "V1.1" Then
            Else
                ReportTitelValue = sTemp
                sr.Close()
                Exit Sub
            End If
            ReportTitelValue = sr.ReadLine
            ReportSubTitleValue = sr.ReadLine
            ReportiRecommanded = CInt(sr.ReadLine())
            ReportiWarningInfo = CInt(sr.ReadLine())
            If Not sr.EndOfStream Then
                ReportPageSize = sr.ReadLine()
            End If
            If sTemp >= "V1.2" And Not sr.EndOfStream Then
                ReportSign = CBool(sr.ReadLine())
                ReportTextSign = CBool(sr.ReadLine())
                ReportPictureSign = CBool(sr.ReadLine())
                ReportTextSignContent = sr.ReadLine()
            End If
            If sTemp >= "V1.3" And Not sr.EndOfStream Then
                ReportNoRate = CBool(sr.ReadLine())
            End If
            sr.Close()
        End If
    End Sub
End Class

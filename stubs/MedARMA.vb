' Stands in for the outside MedARMA library (ARMA running spectrum and rhythm classification):
' ProARMA.iniParameter and ProARMA.ARMAPro as clsPublic.GetRundspData2018 calls them and frmRundsp
' reads their results, and the types TMedARMA and WaveProcessing.comm that only Imports lines name.
' Written from what those callers expect; the model is an autoregressive one fitted by Burg's method.
Namespace MedARMA

    ''' <summary>
    ''' Running spectrum of one channel: the signal is cut into overlapping segments of two minutes,
    ''' each segment gets an autoregressive model spectrum, and each segment's dominant frequency
    ''' classes it as normal, brady (slow), tachy (fast) or arrhythmic.
    ''' </summary>
    Public Class ProARMA
        ' Segment length in seconds, model order, and the factor that pulls the model's poles
        ' inside radius 0.99 so that a pure sine still gives a peak a grid can sample.
        Private Const SegmentSeconds As Single = 120
        Private Const ModelOrder As Integer = 10
        Private Const PoleRadius As Double = 0.99
        ' Points on each running-spectrum line, the height its largest value is scaled to, and the
        ' lowest axis top in cycles per minute.
        Private Const LinePoints As Integer = 241
        Private Const LineScale As Single = 20
        Private Const LeastTopCpm As Integer = 12

        Private m_fLowestCpm As Single = 0.5
        Private m_fOverlap As Single = 0.5
        Private m_fPeakShare As Single = 0.5
        Private m_fPeakHalfWidth As Single = 0.5
        Private m_fNormalLow As Single = 2
        Private m_fNormalHigh As Single = 4
        Private m_fCeiling As Single = 9

        ''' <summary>
        ''' Sets the classification, all frequencies in cycles per minute: fLowestCpm is the lowest
        ''' frequency counted as a rhythm (the brady band is fLowestCpm to fNormalLow, as GetMAX_CPM's
        ''' 0.5); fOverlap is the fraction by which successive segments overlap; a segment is
        ''' arrhythmic unless the band fDominant ± fPeakHalfWidth holds at least fPeakShare of its
        ''' power between fLowestCpm and fCeiling; fNormalLow to fNormalHigh is normal and above it up
        ''' to fCeiling is tachy.
        ''' </summary>
        Public Sub iniParameter(ByVal fLowestCpm As Single, ByVal fOverlap As Single, ByVal fPeakShare As Single, ByVal fPeakHalfWidth As Single, ByVal fNormalLow As Single, ByVal fNormalHigh As Single, ByVal fCeiling As Single)
            m_fLowestCpm = fLowestCpm
            m_fOverlap = fOverlap
            m_fPeakShare = fPeakShare
            m_fPeakHalfWidth = fPeakHalfWidth
            m_fNormalLow = fNormalLow
            m_fNormalHigh = fNormalHigh
            m_fCeiling = fCeiling
        End Sub

        ''' <summary>
        ''' Analyses pSrc(0) to pSrc(n), n being the last index as GetRundspData2018 passes it,
        ''' sampled at sampleRate Hz. pmax and pmin are the signal's range; no range means a flat
        ''' signal and the analysis fails. The result does not depend on channel.
        ''' fNormalP(0 .. 3): percent of segments normal, brady, tachy and arrhythmic.
        ''' fic(0 .. 3): ICF and ICP, the standard deviation over the mean of the dominant frequency
        ''' (cpm) and of the dominant power (dB) of the segments that have a rhythm, then SDF and SDP,
        ''' those standard deviations. The dominant power is the power within ± fPeakHalfWidth of the
        ''' peak, in dB of the signal's units squared.
        ''' Srundsp, as frmRundsp reads it after fCopyArray: (0) points per line, (1) number of lines,
        ''' (2) samples per segment, (3) the line's top frequency in cpm (the axis tick count; point i
        ''' is at i * top / (points - 1) cpm), (4) samples between successive lines, (5) model order,
        ''' (6) number of lines that have a rhythm, (7) the value the largest peak is scaled to; then
        ''' line j, point i at 8 + j * points + i, in linear power scaled so that the largest value of
        ''' all lines is (7). Returns False when there are too few samples for the model or the
        ''' signal is flat.
        ''' </summary>
        Public Function ARMAPro(ByVal pSrc() As Single, ByVal n As Integer, ByVal sampleRate As Single, ByVal channel As Integer, ByVal pmax As Single, ByVal pmin As Single, ByRef fNormalP() As Single, ByRef fic() As Single, ByRef Srundsp() As Single) As Boolean
            If pSrc Is Nothing OrElse sampleRate <= 0 Then Return False
            If pmax <= pmin Then Return False
            Dim count As Integer = Math.Min(n + 1, pSrc.Length)
            If count < 3 * ModelOrder Then Return False

            Dim seglen As Integer = CInt(SegmentSeconds * sampleRate)
            If seglen > count Then seglen = count
            If seglen < 3 * ModelOrder Then seglen = 3 * ModelOrder
            Dim stepLen As Integer = Math.Max(1, CInt(seglen * (1 - m_fOverlap)))
            Dim lines As Integer = (count - seglen) \ stepLen + 1

            Dim nyquistCpm As Double = sampleRate * 30
            Dim ceiling As Double = Math.Min(m_fCeiling, nyquistCpm)
            Dim topCpm As Integer = Math.Max(LeastTopCpm, CInt(Math.Ceiling(ceiling)))
            If topCpm > nyquistCpm Then topCpm = CInt(Math.Floor(nyquistCpm))
            Dim dCpm As Double = topCpm / (LinePoints - 1)

            Dim spectra(lines - 1, LinePoints - 1) As Double
            Dim domF As New List(Of Double)
            Dim domP As New List(Of Double)
            Dim nNormal, nBrady, nTachy, nArrhythmic As Integer
            Dim seg(seglen - 1) As Double

            For j As Integer = 0 To lines - 1
                Dim start As Integer = j * stepLen
                Dim mean As Double = 0
                For k As Integer = 0 To seglen - 1
                    mean += pSrc(start + k)
                Next
                mean /= seglen
                Dim variance As Double = 0
                For k As Integer = 0 To seglen - 1
                    seg(k) = pSrc(start + k) - mean
                    variance += seg(k) * seg(k)
                Next
                variance /= seglen
                If variance <= 0 Then
                    ' A flat segment has no rhythm and an empty line.
                    nArrhythmic += 1
                    Continue For
                End If

                Dim a() As Double = BurgModel(seg, seglen, ModelOrder)
                For k As Integer = 1 To a.Length - 1
                    a(k) *= Math.Pow(PoleRadius, k)
                Next
                ' The model spectrum 1 / |A(f)|², scaled so that its integral over -fs/2 to fs/2
                ' equals the segment's variance (the sum over a fine one-sided grid, doubled).
                Dim fine As Integer = 2048
                Dim total As Double = 0
                For i As Integer = 0 To fine - 1
                    total += 1 / MedFFT.MedFFT.DftPower(a, a.Length, (i + 0.5) / (2 * fine))
                Next
                Dim scale As Double = variance / (2 * total * sampleRate / (2 * fine))
                For i As Integer = 0 To LinePoints - 1
                    spectra(j, i) = scale / MedFFT.MedFFT.DftPower(a, a.Length, i * dCpm / 60 / sampleRate)
                Next

                ' The dominant peak: the highest local maximum between the lowest rhythm and the
                ' ceiling, refined by a parabola through its neighbours.
                Dim iPeak As Integer = -1
                For i As Integer = 1 To LinePoints - 2
                    Dim f As Double = i * dCpm
                    If f < m_fLowestCpm OrElse f > ceiling Then Continue For
                    If spectra(j, i) >= spectra(j, i - 1) AndAlso spectra(j, i) > spectra(j, i + 1) Then
                        If iPeak < 0 OrElse spectra(j, i) > spectra(j, iPeak) Then iPeak = i
                    End If
                Next
                If iPeak < 0 Then
                    nArrhythmic += 1
                    Continue For
                End If
                Dim y0 As Double = Math.Log(spectra(j, iPeak - 1))
                Dim y1 As Double = Math.Log(spectra(j, iPeak))
                Dim y2 As Double = Math.Log(spectra(j, iPeak + 1))
                Dim offset As Double = 0
                If y0 - 2 * y1 + y2 < 0 Then offset = 0.5 * (y0 - y2) / (y0 - 2 * y1 + y2)
                Dim fPeak As Double = (iPeak + offset) * dCpm

                Dim inBand As Double = 0, inPeak As Double = 0
                For i As Integer = 0 To LinePoints - 1
                    Dim f As Double = i * dCpm
                    If f < m_fLowestCpm OrElse f > ceiling Then Continue For
                    inBand += spectra(j, i)
                    If Math.Abs(f - fPeak) <= m_fPeakHalfWidth Then inPeak += spectra(j, i)
                Next
                If inBand <= 0 OrElse inPeak / inBand < m_fPeakShare Then
                    nArrhythmic += 1
                    Continue For
                End If

                ' One-sided power of the peak band: twice the density times the grid step in Hz.
                Dim peakPower As Double = 2 * inPeak * dCpm / 60
                domF.Add(fPeak)
                domP.Add(10 * Math.Log10(peakPower))
                If fPeak >= m_fNormalLow AndAlso fPeak <= m_fNormalHigh Then
                    nNormal += 1
                ElseIf fPeak < m_fNormalLow Then
                    nBrady += 1
                Else
                    nTachy += 1
                End If
            Next

            If fNormalP Is Nothing OrElse fNormalP.Length < 4 Then ReDim fNormalP(3)
            fNormalP(0) = CSng(Math.Round(100 * nNormal / lines, 2))
            fNormalP(1) = CSng(Math.Round(100 * nBrady / lines, 2))
            fNormalP(2) = CSng(Math.Round(100 * nTachy / lines, 2))
            fNormalP(3) = CSng(Math.Round(100 * nArrhythmic / lines, 2))

            If fic Is Nothing OrElse fic.Length < 4 Then ReDim fic(3)
            Dim meanF, sdF, meanP, sdP As Double
            MeanAndSD(domF, meanF, sdF)
            MeanAndSD(domP, meanP, sdP)
            fic(0) = CSng(If(meanF > 0, Math.Round(sdF / meanF, 3), 0))
            fic(1) = CSng(If(meanP > 0, Math.Round(sdP / meanP, 3), 0))
            fic(2) = CSng(Math.Round(sdF, 3))
            fic(3) = CSng(Math.Round(sdP, 3))

            Dim largest As Double = 0
            For j As Integer = 0 To lines - 1
                For i As Integer = 0 To LinePoints - 1
                    largest = Math.Max(largest, spectra(j, i))
                Next
            Next
            ReDim Srundsp(8 + lines * LinePoints - 1)
            Srundsp(0) = LinePoints
            Srundsp(1) = lines
            Srundsp(2) = seglen
            Srundsp(3) = topCpm
            Srundsp(4) = stepLen
            Srundsp(5) = ModelOrder
            Srundsp(6) = domF.Count
            Srundsp(7) = LineScale
            For j As Integer = 0 To lines - 1
                For i As Integer = 0 To LinePoints - 1
                    If largest > 0 Then Srundsp(8 + j * LinePoints + i) = CSng(Math.Round(LineScale * spectra(j, i) / largest, 2))
                Next
            Next
            Return True
        End Function

        ''' <summary>
        ''' Burg's method: the coefficients a(0) = 1, a(1) to a(order) of the prediction-error filter
        ''' of v(0) to v(n - 1). A stage whose errors are all zero ends the recursion early.
        ''' </summary>
        Private Function BurgModel(ByVal v() As Double, ByVal n As Integer, ByVal order As Integer) As Double()
            Dim a(order) As Double
            a(0) = 1
            Dim ef(n - 1), eb(n - 1) As Double
            For k As Integer = 0 To n - 1
                ef(k) = v(k)
                eb(k) = v(k)
            Next
            For m As Integer = 1 To order
                Dim num As Double = 0, den As Double = 0
                For k As Integer = m To n - 1
                    num += ef(k) * eb(k - 1)
                    den += ef(k) * ef(k) + eb(k - 1) * eb(k - 1)
                Next
                If den <= 0 Then Exit For
                Dim r As Double = -2 * num / den
                Dim prev() As Double = CType(a.Clone(), Double())
                For i As Integer = 1 To m - 1
                    a(i) = prev(i) + r * prev(m - i)
                Next
                a(m) = r
                ' Downwards, so that eb(k - 1) is still the previous stage's value when it is used.
                For k As Integer = n - 1 To m Step -1
                    Dim f As Double = ef(k)
                    ef(k) = f + r * eb(k - 1)
                    eb(k) = eb(k - 1) + r * f
                Next
            Next
            Return a
        End Function

        Private Sub MeanAndSD(ByVal values As List(Of Double), ByRef mean As Double, ByRef sd As Double)
            mean = 0
            sd = 0
            If values.Count = 0 Then Exit Sub
            For Each v As Double In values
                mean += v
            Next
            mean /= values.Count
            For Each v As Double In values
                sd += (v - mean) * (v - mean)
            Next
            sd = Math.Sqrt(sd / values.Count)
        End Sub
    End Class

    ''' <summary>Named only by the Imports line of frmAcquisition.8.vb; nothing of it is used.</summary>
    Public Class TMedARMA
    End Class

    Namespace WaveProcessing
        ''' <summary>Named only by the Imports line of Module1.vb; nothing of it is used.</summary>
        Public Class comm
        End Class
    End Namespace

End Namespace

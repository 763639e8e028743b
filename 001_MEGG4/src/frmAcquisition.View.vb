Partial Public Class frmAcquisition
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lays out one row per selected channel above the 30 px time strip and draws its frame: the
    ''' label strip (chan_rect, line_x wide), the zero-line ruler at x 50 to 70, the zero line and
    ''' the row divider. Sets chan_h, chan_rect, ampY (pixels per µV, display_Max_V peak to peak
    ''' filling a row) and, on first use, each row's zero line at the row's middle.
    ''' </summary>
    Private Sub ZuobiaoXY(ByVal g As Graphics, ByVal chanTotal As Integer)
        Dim i As Integer
        Dim row As Integer = 0
        Dim frame_h As Integer = iWave_high - 30
        If chanTotal <= 0 Then Exit Sub
        chan_h = frame_h / chanTotal

        For i = 0 To 3
            If bChannelSelectedSample(i) = False Then Continue For
            chan_rect(row) = New Rectangle(0, CInt(chan_h * row), line_x, CInt(chan_h))
            If instScaleZeroPos = False Then
                ScaleZeroPos(row) = CInt(chan_h * row + chan_h / 2)
            End If
            ampY(row) = chan_h / display_Max_V(row)

            ' signal_type 2 shades the rows of channels 3 and 4, as the dominant-frequency panel does.
            If signal_type = 2 And (i = 2 Or i = 3) Then
                g.FillRectangle(Brushes.LightGray, New Rectangle(line_x, CInt(chan_h * row), iWave_width - 100, CInt(chan_h)))
            End If
            ' A row whose Y scale is being set (chan_status) shows a filled label strip.
            If chan_status(row) Then
                g.FillRectangle(bSelectBrush, chan_rect(row))
            End If
            g.DrawString("通道" & (i + 1).ToString, font_Chan, Brushes.Black, 2, chan_h * row + 2)
            g.DrawString(display_Max_V(row).ToString & "uV", font_kedu, Brushes.Black, 2, chan_h * row + 20)

            g.DrawLine(Pens.Black, 50, CInt(chan_h * row), 50, CInt(chan_h * (row + 1)))
            g.DrawLine(Pens.Black, 50, ScaleZeroPos(row), 70, ScaleZeroPos(row))
            g.DrawLine(pen_zero, 70, ScaleZeroPos(row), iWave_width - 50, ScaleZeroPos(row))
            g.DrawLine(pen_chan, 0, CInt(chan_h * (row + 1)), iWave_width, CInt(chan_h * (row + 1)))
            row += 1
        Next
        For i = row To 3
            chan_rect(i) = Rectangle.Empty
        Next
        instScaleZeroPos = True
        g.DrawLine(Pens.Black, iWave_width - 50, 0, iWave_width - 50, frame_h)
    End Sub
End Class

Imports System.IO

''' <summary>Writes and reads recordings in the program's .egg layout, for test input and checks.</summary>
Public Class EggFile
    Public Const Title As String = "Solmeno Inc EGEG-4(2010)"

    ''' <summary>
    ''' Writes samples(channel, index) under the given version; "Version 1.2.0.1" also stores the
    ''' before-meal and after-meal counts, versions from 1.3.0.0 the channel flags.
    ''' </summary>
    Public Shared Sub Write(ByVal path As String, ByVal id As String, ByVal name As String, ByVal samples(,) As Single, Optional ByVal version As String = "Version 1.1.0.1", Optional ByVal beforeMeal As Integer = -1)
        Dim n = samples.GetLength(1)
        Using bw As New BinaryWriter(File.Create(path))
            bw.Write(Title) : bw.Write(version) : bw.Write(id) : bw.Write(name)
            For Each s In {"男", "40", "", "否", "170", "腹胀"}
                bw.Write(s)
            Next
            bw.Write(10.0F) : bw.Write(4)
            For i = 0 To 3 : bw.Write(3500) : Next
            bw.Write(0) : bw.Write(0) : bw.Write(0)
            bw.Write("2026-12-01 10:00:00") : bw.Write(True)
            If version >= "Version 1.3.0.3" Then bw.Write("")
            bw.Write(n)
            If version = "Version 1.2.0.1" OrElse version >= "Version 1.3.0.0" Then
                bw.Write(If(beforeMeal < 0, n, beforeMeal)) : bw.Write(If(beforeMeal < 0, 0, n - beforeMeal))
            End If
            For i = 0 To n - 1
                For c = 0 To 3 : bw.Write(samples(c, i)) : Next
            Next
            bw.Write(0)
            If version >= "Version 1.3.0.0" Then
                bw.Write("")
                For c = 0 To 3 : bw.Write(True) : Next
            End If
            If version >= "Version 1.3.0.1" Then bw.Write(0)
        End Using
    End Sub

    ''' <summary>Four channels of sines, cyclesPerMinute(c) at 10 samples a second, amplitude 100.</summary>
    Public Shared Function Sines(ByVal n As Integer, ParamArray cyclesPerMinute() As Double) As Single(,)
        Dim s(3, n - 1) As Single
        For c = 0 To 3
            For i = 0 To n - 1
                s(c, i) = CSng(100 * Math.Sin(2 * Math.PI * cyclesPerMinute(c) / 60 * i / 10))
            Next
        Next
        Return s
    End Function
End Class

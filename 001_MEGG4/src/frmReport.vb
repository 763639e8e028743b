Imports System.Data.OleDb
Imports System.IO
''' <summary>
''' 报告: the waveform picture stored in SignalPic for the current study (option_ID) and, per
''' channel, the amplitude, frequency and rhythm values that tspMReport_Click put in fAnalysisWave
''' and f_correlation.
''' </summary>
Public Class frmReport

    ''' <summary>
    ''' Fills the header, the waveform picture, then a table with one row per measure and one column
    ''' per channel. Each value is taken from fAnalysisWave or f_correlation as they are when the
    ''' form loads.
    ''' </summary>
    Private Sub frmReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblPatient.Text = "病人编号：" & r_ID & "    病人姓名：" & r_name & "    操作编号：" & option_ID
        ShowSignalPicture()

        Dim dt As New DataTable
        dt.Columns.Add("项目")
        For i As Integer = 0 To 3
            dt.Columns.Add("通道" & (i + 1).ToString)
        Next
        ' Scale 1 shows the stored value as it is, rounded to two places; for example 0.056
        ' becomes 0.06.
        AddRow(dt, "平均幅值", 1, fAnalysisWave(0).f_VerA, fAnalysisWave(1).f_VerA, fAnalysisWave(2).f_VerA, fAnalysisWave(3).f_VerA)
        AddRow(dt, "幅值标准差", 1, fAnalysisWave(0).f_CVV, fAnalysisWave(1).f_CVV, fAnalysisWave(2).f_CVV, fAnalysisWave(3).f_CVV)
        AddRow(dt, "平均频率", 1, fAnalysisWave(0).f_VerHz, fAnalysisWave(1).f_VerHz, fAnalysisWave(2).f_VerHz, fAnalysisWave(3).f_VerHz)
        AddRow(dt, "频率标准差", 1, fAnalysisWave(0).f_CVT, fAnalysisWave(1).f_CVT, fAnalysisWave(2).f_CVT, fAnalysisWave(3).f_CVT)
        AddRow(dt, "频率离散系数", 1, fAnalysisWave(0).f_DFIC, fAnalysisWave(1).f_DFIC, fAnalysisWave(2).f_DFIC, fAnalysisWave(3).f_DFIC)
        AddRow(dt, "PR值", 1, fAnalysisWave(0).f_PR, fAnalysisWave(1).f_PR, fAnalysisWave(2).f_PR, fAnalysisWave(3).f_PR)
        ' The three rhythm values are fractions of the frequency points; they are shown in percent.
        AddRow(dt, "慢波(%)", 100, fAnalysisWave(0).f_SlowP, fAnalysisWave(1).f_SlowP, fAnalysisWave(2).f_SlowP, fAnalysisWave(3).f_SlowP)
        AddRow(dt, "正常波(%)", 100, fAnalysisWave(0).f_NormalP, fAnalysisWave(1).f_NormalP, fAnalysisWave(2).f_NormalP, fAnalysisWave(3).f_NormalP)
        AddRow(dt, "快波(%)", 100, fAnalysisWave(0).f_QuickP, fAnalysisWave(1).f_QuickP, fAnalysisWave(2).f_QuickP, fAnalysisWave(3).f_QuickP)
        ' f_correlation(i) pairs channel i+1 with channel i+2, so channel 4 has none.
        AddRow(dt, "与下一通道相关系数", 1, f_correlation(0), f_correlation(1), f_correlation(2))
        dgResult.DataSource = dt
    End Sub

    ''' <summary>
    ''' Writes value i into column i+1 as text, multiplied by scale and rounded to two places with
    ''' Math.Round's default to-even rule; for example 0.4567 at scale 100 gives 45.67. Columns past
    ''' the last value are left empty, which is how channel 4 stays blank in the correlation row.
    ''' </summary>
    Private Sub AddRow(ByVal dt As DataTable, ByVal szName As String, ByVal scale As Single, ByVal ParamArray values() As Single)
        Dim row As DataRow = dt.NewRow
        row(0) = szName
        For i As Integer = 0 To values.Length - 1
            row(i + 1) = Math.Round(values(i) * scale, 2).ToString
        Next
        dt.Rows.Add(row)
    End Sub

    ''' <summary>
    ''' Shows the picture of the first SignalPic row whose 操作编号 is option_ID. With no such row
    ''' picWave is left as it was, and any error is shown in a message box.
    ''' </summary>
    Private Sub ShowSignalPicture()
        Try
            Dim cmd As New OleDbCommand
            cmd.Connection = oleDbConnection1
            cmd.CommandText = "select 波形图片 from SignalPic where 操作编号=?"
            ' A Nothing option_ID is sent as an empty string.
            cmd.Parameters.AddWithValue("?", If(option_ID, ""))
            Dim reader As OleDbDataReader = cmd.ExecuteReader
            If reader.Read Then
                ' The MemoryStream is not closed because an Image made by Image.FromStream needs
                ' its stream open for as long as the image is used.
                Dim pic() As Byte = reader.GetValue(0)
                picWave.Image = Image.FromStream(New MemoryStream(pic))
            End If
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "frmReport_Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class

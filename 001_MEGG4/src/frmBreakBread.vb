''' <summary>
''' 进餐说明: how the meal fits into a recording, with the meal times of the current settings
''' (BeforeEatTime, AfterEatTime, AfterEatCollectionBool).
''' </summary>
Public Class frmBreakBread

    ''' <summary>
    ''' Step 4 follows AfterEatCollectionBool. With after-meal collection it names AfterEatTime and
    ''' the 确定/取消 choice of the meal prompt; without it, it says collection stops once the
    ''' before-meal recording ends.
    ''' </summary>
    Private Sub frmBreakBread_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim szAfterEat As String
        If AfterEatCollectionBool Then
            szAfterEat = "4、进餐完毕、受检者躺好后，在进餐提示框中按【确定】，开始餐后记录" & AfterEatTime.ToString & "分钟；按【取消】则暂停采集。"
        Else
            szAfterEat = "4、参数设置中未选择餐后采集，餐前记录结束后采集即停止。"
        End If
        txtContent.Text = "1、受检者检查前空腹，贴好电极后安静平卧，记录过程中不要说话和移动。" & vbCrLf & _
                          "2、餐前记录" & BeforeEatTime.ToString & "分钟后，程序暂停采集并提示进餐。" & vbCrLf & _
                          "3、受检者坐起，在10分钟内吃完试验餐（例如面包约100克、温开水约250毫升），进餐时不要触碰电极和导线。" & vbCrLf & _
                          szAfterEat & vbCrLf & _
                          "5、查看数据时，可用【插入用餐标记】标出进餐位置，分开餐前和餐后数据。"
        ' Puts the caret at the start so the text opens at step 1.
        txtContent.SelectionStart = 0
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class

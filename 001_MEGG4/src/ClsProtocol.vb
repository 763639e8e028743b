' Opens the first attached device through the FT_ device API. ListOpenDevices asks the API for the
' device count, storing it in DEVICE_NUMBER, then calls FT_OpenDevice. FT_OpenDevice retries
' opening device index 0 with short pauses. Both return False on failure, and an exception shows a
' message box.
Option Strict On
Public Class ClsProtocol
    Public DEVICE_NUMBER As Integer '设备数量
    Function FT_OpenDevice() As Boolean 'FT_OpenDevice函数
        Dim ftStauts As FT_STATUS
        Dim i As Integer
        Try
            For i = 0 To 3
                ' Up to four attempts are made, with a 50 ms pause after each failed one; the
                ' handle is written to FT_Handle.
                ftStauts = FT_Open(0, FT_Handle)
                If (ftStauts = FT_STATUS.FT_OK) Then
                    Exit For
                Else
                    System.Threading.Thread.Sleep(50)
                End If
            Next
            If (ftStauts = FT_STATUS.FT_OK) Then
                Return True
            Else
                Select Case (ftStauts)
                    Case FT_STATUS.FT_DEVICE_NOT_FOUND
                    Case FT_STATUS.FT_DEVICE_NOT_OPENED
                End Select
                Return False
            End If
        Catch err As Exception
            MessageBox.Show(err.Message, "FT_OpenDevice_Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function
    Function ListOpenDevices() As Boolean 'ListOpenDevices 函数
        Dim ftStauts As FT_STATUS
        Try
            ' With FT_LIST_NUMBER_ONLY the count goes into DEVICE_NUMBER; only the returned status
            ' decides whether opening is attempted.
            ftStauts = FT_ListDevices(DEVICE_NUMBER, 1, FT_LIST_NUMBER_ONLY)  '获得设备数量
            If (ftStauts = FT_STATUS.FT_OK) Then ' get the device number
                If (FT_OpenDevice()) Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Catch err As Exception
            MessageBox.Show(err.Message, "ListOpenDevices_Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function
End Class

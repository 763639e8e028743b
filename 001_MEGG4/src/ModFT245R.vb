Module ModFT245R

    Public FT_Handle As Integer 'FT245R 设备句柄

    ''' <summary>
    ''' 连接FT245R: closes the handle of an earlier connection, then lists the devices and opens
    ''' device 0 as ClsProtocol does. Returns whether the device is open.
    ''' </summary>
    Public Function Linkdevice_FT245R() As Boolean
        Dim instClsProtocol As New ClsProtocol
        If FT_Handle <> 0 Then
            FT_Close(FT_Handle)
            FT_Handle = 0
        End If
        Return instClsProtocol.ListOpenDevices()
    End Function

End Module

''' <summary>
''' Writes PhysicalDrive's serial number for drive index 0 to the console.
''' </summary>
Public Class PhysicalDriveDemo


    Public Shared Sub Run()
        ' 这里只查询第一个硬盘的序列号，如果你想查询计算机所有硬盘的序列号，用循环从0遍历到PhysicalDrive.GetCount()
        Console.WriteLine(PhysicalDrive.GetSerialNumber(0))

       End Sub
End Class

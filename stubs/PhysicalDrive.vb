' Stands in for the PhysicalDrive disk-query library: the serial number of a physical disk, read on
' Linux from /sys/block, where disks are numbered by name as PhysicalDrive0, 1, ... are on Windows.
Imports System.IO
Imports System.Linq

Public Class PhysicalDrive

    ''' <summary>"" when there is no such disk or it reports no serial number.</summary>
    Public Shared Function GetSerialNumber(driveIndex As Integer) As String
        ' A physical disk has a device entry; loop, RAM and mapper devices have none.
        Dim disks() As String = Directory.GetDirectories("/sys/block").
            Where(Function(d) Directory.Exists(Path.Combine(d, "device"))).OrderBy(Function(d) d, StringComparer.Ordinal).ToArray()
        If driveIndex < 0 OrElse driveIndex >= disks.Length Then Return ""
        For Each file As String In {"serial", "device/serial"}
            Dim serial As String = Path.Combine(disks(driveIndex), file)
            If IO.File.Exists(serial) Then Return IO.File.ReadAllText(serial).Trim()
        Next
        Return ""
    End Function

End Class

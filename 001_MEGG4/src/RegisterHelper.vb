' Writes and reads string values under HKEY_CURRENT_USER; both methods swallow every exception and
' report failure only through their return value, False or Nothing.
Imports System
Imports Microsoft.Win32

Public Class RegisterHelper
    ''' <summary>
    ''' 创建一个注册表项subKey,在项subKey下创建注册表键值对
    ''' </summary>
    ''' <param name="subKey">项subKey</param>
    ''' <param name="valueName">值名称</param>
    ''' <param name="value">值数据</param>
    ''' <returns></returns>
Public Function CreateRegKey(ByVal subKey As String, ByVal valueName As String, ByVal value As String) As Boolean
        Try
            ' Opened writable so an existing key can take SetValue; a missing key yields Nothing
            ' and falls through to CreateSubKey.
            Dim software As RegistryKey = Registry.CurrentUser.OpenSubKey(subKey, True)
            ' 如果HKEY_CURRENT_USER下不存在subKey项，则创建
            Using regKey As RegistryKey = If((software Is Nothing), Registry.CurrentUser.CreateSubKey(subKey), software)
                If regKey IsNot Nothing Then

                    ' 在项subKey下创建键值对
                    regKey.SetValue(valueName, value, RegistryValueKind.String)
                    Return True
                End If
            End Using
        Catch ex As Exception

        End Try
        ' Reached when regKey is Nothing or any call above threw.
        Return False
    End Function

    ''' <summary>
    ''' 读取项下的具体值的值数据
    ''' </summary>
    ''' <param name="keyPath">项key</param>
    ''' <param name="pName">具体值的名字</param>
    ''' <returns></returns>
    Public Function ReadRegistryValue(ByVal keyPath As String, ByVal pName As String) As String
        Try
            ' Opened read-only; keyPath is relative to HKEY_CURRENT_USER, so a missing key returns
            ' Nothing rather than throwing.
            Using software As RegistryKey = Registry.CurrentUser.OpenSubKey(keyPath)
                If software IsNot Nothing Then
                    Dim obj As Object = software.GetValue(pName)
                    If obj IsNot Nothing Then
                        ' Non-string kinds are converted with ToString, so a DWORD 5 comes back as
                        ' "5".
                        Return obj.ToString()
                    End If
                    Return Nothing
                End If
                Return Nothing
            End Using
        Catch ex As Exception

        End Try
        Return Nothing
    End Function
End Class

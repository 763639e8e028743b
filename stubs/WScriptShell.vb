' Stands in for the Windows Script Host shell object that CreateObject("WScript.Shell") makes: its
' full name is WScript.Shell, which Mono's CreateObject finds. RegRead and RegWrite work on
' Microsoft.Win32.Registry (under Mono, a registry kept in files).
Imports Microsoft.Win32

Namespace WScript

    Public Class Shell
        ''' <summary>Name is "ROOT\key\value"; a trailing backslash names the key's default value. Nothing when it is absent.</summary>
        Public Function RegRead(Name As String) As Object
            Dim cut As Integer = Name.LastIndexOf("\"c)
            Return Registry.GetValue(Name.Substring(0, cut), Name.Substring(cut + 1), Nothing)
        End Function

        ''' <summary>Creates the key as needed. The program writes strings only (Type "REG_SZ").</summary>
        Public Sub RegWrite(Name As String, Value As Object, Type As String)
            Dim cut As Integer = Name.LastIndexOf("\"c)
            Registry.SetValue(Name.Substring(0, cut), Name.Substring(cut + 1), CStr(Value), RegistryValueKind.String)
        End Sub
    End Class

End Namespace

'Stand-in for Windows Script Host's WScript.Shell, which this machine lacks. It is built into CCEnhancer,
'so that CreateObject("WScript.Shell") makes it; RegWrite writes the value through Microsoft.Win32.Registry.
<System.Runtime.InteropServices.ProgId("WScript.Shell")> _
Public Class WScriptShell

    'name is the key and the value's name, as in "HKLM\Software\Example\ValueName".
    Public Sub RegWrite(ByVal name As String, ByVal value As Object)
        Dim split As Integer = name.LastIndexOf("\")
        Dim key As String = name.Substring(0, split)
        If key.StartsWith("HKLM\") Then key = "HKEY_LOCAL_MACHINE" & key.Substring(4)
        Microsoft.Win32.Registry.SetValue(key, name.Substring(split + 1), value)
    End Sub
End Class

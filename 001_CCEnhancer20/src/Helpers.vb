'Small file and process helpers used by Form1.
Module Helpers

    'The folder part of a file path, ending in its backslash: "C:\Tools\CCleaner.exe" gives "C:\Tools\".
    Public Function FolderFromFileName(ByVal fileName As String) As String
        Return fileName.Substring(0, fileName.LastIndexOf("\") + 1)
    End Function

    'The size of a file in bytes.
    Public Function GetSize(ByVal fileName As String) As Long
        Return New IO.FileInfo(fileName).Length
    End Function

    'Whether a process of that name (without ".exe") is running.
    Public Function ProcessRunning(ByVal name As String) As Boolean
        Return Process.GetProcessesByName(name).Length > 0
    End Function
End Module

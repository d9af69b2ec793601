'Stand-in for one member of Visual Basic's run-time library that fails under Mono here:
'My.Computer.FileSystem.DeleteFile(file, showUI, recycle) looks for a folder of the file's name instead of the
'file and fails ("Could not find directory ...\winapp2.ini"). It is built into CCEnhancer: My.Computer.FileSystem gives
'this class, which hands the calls that Form1 makes to Microsoft.VisualBasic.FileIO.FileSystem, where they work.
Namespace My
    Partial Friend Class MyComputer
        Public Shadows ReadOnly Property FileSystem() As FileSystemStandIn
            Get
                Return New FileSystemStandIn()
            End Get
        End Property
    End Class

    Friend Class FileSystemStandIn
        Public Function FileExists(ByVal file As String) As Boolean
            Return Global.Microsoft.VisualBasic.FileIO.FileSystem.FileExists(file)
        End Function

        Public Sub DeleteFile(ByVal file As String)
            Global.Microsoft.VisualBasic.FileIO.FileSystem.DeleteFile(file)
        End Sub

        Public Sub DeleteFile(ByVal file As String, ByVal showUI As Global.Microsoft.VisualBasic.FileIO.UIOption, ByVal recycle As Global.Microsoft.VisualBasic.FileIO.RecycleOption)
            Global.Microsoft.VisualBasic.FileIO.FileSystem.DeleteFile(file, showUI, recycle)
        End Sub
    End Class
End Namespace

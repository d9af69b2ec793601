'Stand-in for CCleaner, the program whose rules CCEnhancer updates and which it starts: it appends
'each start and its arguments to CCleaner.log beside itself, and exits.
Module Program
    Sub Main(ByVal args As String())
        IO.File.AppendAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CCleaner.log"),
            "started with: " & String.Join(" ", args) & Environment.NewLine)
    End Sub
End Module

'Stand-in for CCleaner, the program whose rules CCEnhancer updates and which it starts: it appends
'each start and its arguments to CCleaner.log beside itself, and exits.
Module Program
    Sub Main(ByVal args As String())
        'CCEnhancer starts it by a path joined with a backslash, which Mono does not take for a separator.
        Dim location As String = Reflection.Assembly.GetExecutingAssembly().Location
        Dim folder As String = location.Substring(0, location.LastIndexOfAny({"/"c, "\"c}) + 1)
        IO.File.AppendAllText(folder & "CCleaner.log", "started with: " & String.Join(" ", args) & Environment.NewLine)
    End Sub
End Module

Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports CCEnhancer_2._0
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

'Runs Form1 as the program shows it, in the folder of CCEnhancer20.exe, with the rules host stand-in on
'127.0.0.1 as the proxy, and answers the message boxes and the folder dialog that it opens.
Public MustInherit Class ProgramFolder
    Implements IDisposable

    Protected Shared ReadOnly Folder As String = Path.GetDirectoryName(GetType(Form1).Assembly.Location)
    Protected Shared ReadOnly Served As String = Path.Combine(Path.GetTempPath(), "ruleshost-" & Guid.NewGuid().ToString("N"))
    Protected Shared ReadOnly Host As RulesHost.RulesHost = StartHost()
    Protected Const RunKey As String = "HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion\Run"

    'What the message boxes said (each is answered No, or OK), the folder chosen in the folder dialog, and
    'what is done in the Proxy Settings dialog.
    Protected ReadOnly Boxes As New List(Of String)
    Protected ChosenFolder As String
    Protected ProxyDialog As Action(Of ProxySettings)

    Private Shared Function StartHost() As RulesHost.RulesHost
        Dim started As New RulesHost.RulesHost(Served, 0)
        started.Start()
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", started.Port)
        Return started
    End Function

    Protected Sub New()
        Clean()
        If Directory.Exists(Served) Then Directory.Delete(Served, True)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Clean()
    End Sub

    Private Sub Clean()
        For Each name In {"winapp2.ini", "cc_config.ini", "CCleaner.log"}
            File.Delete(Beside(name))
        Next
        Using run = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
            If run IsNot Nothing Then run.DeleteValue("CCEnhancer", False)
        End Using
    End Sub

    Protected Shared Function Beside(ByVal name As String) As String
        Return Path.Combine(Folder, name)
    End Function

    Protected Shared Sub Serve(ByVal url As String, ByVal content As String)
        Dim file = Path.Combine(Served, url)
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        IO.File.WriteAllText(file, content)
    End Sub

    'A start of the program: its steps run on a thread of their own, so that the default instances
    '(ProxySettings) are new, as they are in a new process.
    Protected Sub NewStart(ByVal steps As Action(Of Form1))
        Dim failure As Exception = Nothing
        Dim thread As New Thread(
            Sub()
                Try
                    Dim timer As New System.Windows.Forms.Timer With {.Interval = 50}
                    AddHandler timer.Tick, AddressOf AnswerDialogs
                    timer.Start()
                    Dim form As New Form1()
                    form.Show()
                    steps(form)
                    If Not form.IsDisposed Then form.Close()
                    timer.Dispose()
                Catch ex As Exception
                    failure = ex
                End Try
            End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
        thread.Join()
        If failure IsNot Nothing Then Throw New Exception(failure.ToString())
    End Sub

    Private ReadOnly answered As New HashSet(Of Form)

    Private Sub AnswerDialogs(ByVal sender As Object, ByVal e As EventArgs)
        For Each open As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If Not answered.Add(open) Then Continue For
            Dim privateField = Function(owner As Object, name As String) owner.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(owner)
            If open.GetType().Name = "MessageBoxForm" Then
                Boxes.Add(CStr(privateField(open, "msgbox_text")))
                open.DialogResult = DialogResult.No
            ElseIf TypeOf open Is ProxySettings Then
                ProxyDialog(CType(open, ProxySettings))
            ElseIf open.GetType().Name = "DialogForm" Then
                Dim dialog = CType(privateField(open, "owner"), FolderBrowserDialog)
                dialog.SelectedPath = ChosenFolder
                CType(privateField(dialog, "okButton"), Button).PerformClick()
            Else
                answered.Remove(open)
            End If
        Next
    End Sub

    'Pumps the form's messages until done() holds.
    Protected Shared Sub WaitUntil(ByVal done As Func(Of Boolean))
        Dim limit = Date.Now.AddSeconds(20)
        Do Until done()
            If Date.Now > limit Then Throw New TimeoutException()
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub
End Class

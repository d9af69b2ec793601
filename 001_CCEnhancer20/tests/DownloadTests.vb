Imports System.IO
Imports System.Net
Imports System.Threading
Imports Xunit

''' <summary>
''' Each test serves the files it needs through the host, starts Form1 or the built program, and
''' checks what is left beside the program.
''' </summary>
Public Class DownloadTests
    Inherits ProgramFolder

    ''' <summary>
    ''' 34 bytes: 34 / 1024 rounds to 0.03, the KB size expected in Label3.
    ''' </summary>
    Private Const Rules As String = "[Example Cache *]" & vbCrLf & "Default=False" & vbCrLf

    Private Sub ServeFromBothHosts()
        Serve("content.ruleshost.example/files/confirm.txt", "online")
        Serve("content.ruleshost.example/files/winapp2.ini", Rules)
        Serve("www.uploadcentral.com/ruleshost/winapp2.ini", "second host")
    End Sub

    ''' <summary>
    ''' CCleaner appends one line per start to CCleaner.log, so the lines returned say how often and
    ''' with what arguments it was started.
    ''' </summary>
    Private Shared Function CCleanerStarts() As String()
        WaitUntil(Function() File.Exists(Beside("CCleaner.log")))
        Thread.Sleep(1500) 'time for a second start, were there one
        Return File.ReadAllLines(Beside("CCleaner.log"))
    End Function

    <Fact>
    Public Sub DownloadLatestSavesTheRulesAndRunsCCleanerSilently()
        ServeFromBothHosts()
        Dim sizes As New List(Of String), progress As New List(Of String)
        NewStart(Sub(form)
                     AddHandler form.Label3.TextChanged, Sub() sizes.Add(form.Label3.Text)
                     AddHandler form.Label4.TextChanged, Sub() progress.Add(form.Label4.Text)
                     form.boxRun.Checked = True
                     form.btnDownload.PerformClick()
                     ' The save path is already shown when the click returns; WaitUntil then pumps
                     ' messages until the form has closed itself.
                     Assert.Equal("Save to: " & Folder & "\winapp2.ini", form.Label6.Text)
                     WaitUntil(Function() form.IsDisposed)
                 End Sub)
        Assert.Equal(Rules, File.ReadAllText(Beside("winapp2.ini")))
        Assert.Contains("File Size: " & Math.Round(Rules.Length / 1024, 2) & " KB", sizes)
        Assert.Contains(progress, Function(text) text.StartsWith("Downloaded "))
        Assert.Equal({"started with: /AUTO"}, CCleanerStarts())
    End Sub

    <Fact>
    Public Sub WithoutConfirmationTheSecondHostIsUsed()
        ServeFromBothHosts()
        File.Delete(Path.Combine(Served, "content.ruleshost.example/files/confirm.txt"))
        NewStart(Sub(form)
                     form.btnDownload.PerformClick()
                     WaitUntil(Function() form.IsDisposed)
                 End Sub)
        Assert.Equal("second host", File.ReadAllText(Beside("winapp2.ini")))
        ' The run box is unticked, so the program asks instead; ProgramFolder answers No and this
        ' question is the only box.
        Assert.StartsWith("Would you like to run CCleaner now?", Boxes.Single())
    End Sub

    <Fact>
    Public Sub WithNoHostAnsweringDownloadIsDisabled()
        NewStart(Sub(form)
                     form.btnDownload.PerformClick()
                     ' The error box is modal: the click returns only after the timer has answered
                     ' it, so Boxes can be checked inside the steps.
                     Assert.StartsWith("Could not make a connection", Boxes.Single())
                     Assert.False(form.btnDownload.Enabled)
                 End Sub)
        Assert.False(File.Exists(Beside("winapp2.ini")))
    End Sub

    'The default proxy leads nowhere here: only the proxy set in Proxy Settings reaches the rules host.
    <Fact>
    Public Sub ProxySettingsCarryTheDownloadAndComeBackAtTheNextStart()
        ServeFromBothHosts()
        Dim defaultProxy = WebRequest.DefaultWebProxy
        ' Overrides the host proxy that ProgramFolder set for every test, so the Finally must put
        ' it back for the tests that run after this one.
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", 9)
        Try
            NewStart(Sub(form)
                         ' Set before the menu click, as the dialog opens modally and the timer
                         ' hands it to this action.
                         ProxyDialog = Sub(dialog)
                                           dialog.boxUseProxy.Checked = True
                                           dialog.txtServer.Text = "127.0.0.1"
                                           dialog.txtPort.Text = Host.Port.ToString()
                                           dialog.txtName.Text = "user"
                                           dialog.btnOK.PerformClick()
                                       End Sub
                         form.mnuProxySettings.PerformClick()
                         form.boxRun.Checked = True
                         form.btnDownload.PerformClick()
                         WaitUntil(Function() form.IsDisposed)
                     End Sub)
            Assert.Equal(Rules, File.ReadAllText(Beside("winapp2.ini")))
            Assert.Equal({"RunEXE:True", "UseProxy:True", "ProxyName:user", "ProxyPass:", "ProxyPort:" & Host.Port, "ProxySrvr:127.0.0.1"},
                         File.ReadAllLines(Beside("cc_config.ini")))
            ' A new start reads cc_config.ini back into the run box and a fresh default
            ' ProxySettings.
            NewStart(Sub(form)
                         Assert.True(form.boxRun.Checked)
                         Dim dialog = CCEnhancer_2._0.My.MyProject.Forms.ProxySettings
                         Assert.True(dialog.boxUseProxy.Checked)
                         Assert.Equal(Host.Port.ToString(), dialog.txtPort.Text)
                         form.boxRun.Checked = False
                         dialog.boxUseProxy.Checked = False
                     End Sub)
            Assert.False(File.Exists(Beside("cc_config.ini")))
        Finally
            WebRequest.DefaultWebProxy = defaultProxy
        End Try
    End Sub

    'Started with an argument, as the startup entry starts it, it downloads with no window and exits.
    <Fact>
    Public Sub BackgroundModeDownloadsRunsCCleanerOnceAndExits()
        ServeFromBothHosts()
        ' Background mode shows no form, so whether to run CCleaner comes from this saved setting.
        File.WriteAllText(Beside("cc_config.ini"), "RunEXE:True" & vbCrLf)
        ' http_proxy routes the separate mono process's requests to the host; MONO_IOMAP=all lets
        ' Mono resolve the program's backslash-joined paths.
        Dim start As New ProcessStartInfo("mono", """" & Beside("CCEnhancer20.exe") & """ /BG") With {.UseShellExecute = False}
        start.EnvironmentVariables("http_proxy") = "http://127.0.0.1:" & Host.Port
        start.EnvironmentVariables("MONO_IOMAP") = "all"
        Using program = Process.Start(start)
            Assert.True(program.WaitForExit(30000))
        End Using
        Assert.Equal(Rules, File.ReadAllText(Beside("winapp2.ini")))
        Assert.Equal({"started with: /AUTO"}, CCleanerStarts())
    End Sub
End Class

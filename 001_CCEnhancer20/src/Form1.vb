Imports Microsoft.Win32
Imports System.ComponentModel
Imports System.IO

Public Class Form1
    ''' <summary>
    ''' Delegate whose signature matches DownloadComplete, so the worker thread can run
    ''' DownloadComplete on the form's thread through Me.Invoke.
    ''' </summary>
    Delegate Sub DownloadCompleteSafe(ByVal cancelled As Boolean)
    ''' <summary>
    ''' Delegate whose signature matches ChangeTexts, so DoWork can pass progress figures to the
    ''' form's thread through Me.Invoke.
    ''' </summary>
    Delegate Sub ChangeTextsSafe(ByVal length As Long, ByVal position As Integer, ByVal percent As Integer, ByVal speed As Double)
    ''' <summary>
    ''' path is the cleaner executable found in Form1_Load, dir is its folder, and winapp is the
    ''' rules file built from that folder; download, delete and completion code all read them after
    ''' Load sets them.
    ''' </summary>
    Dim path As String, dir As String, winapp As String
    ''' <summary>
    ''' aName is the full path of this program's main module, which is written into the startup Run
    ''' entry; aPath is its folder, where the config file and portable executables are looked for.
    ''' </summary>
    Dim aName As String, aPath As String
    Dim config As String
    Dim cc_portable As String, cc64_portable As String
    ''' <summary>
    ''' Destination file for DoWork; each caller sets it just before
    ''' BackgroundWorker1.RunWorkerAsync, so the worker never needs to know which path it is
    ''' writing.
    ''' </summary>
    Dim whereToSave As String
    ''' <summary>
    ''' Runs on the form's thread via Invoke from DoWork; cancelled is True both for a failed
    ''' connection and for a cancelled transfer, so both take the same path.
    ''' </summary>
    Public Sub DownloadComplete(ByVal cancelled As Boolean)
        'called when downloading completes
        txtFileName.Enabled = True
        btnDownload.Enabled = True

        If cancelled Then
            Label4.Text = "Cancelled"
            MessageBox.Show("Download has been cancelled.", "Cancelled.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Label4.Text = "Successfully downloaded"
        End If
        'next you can write all your code that you need to run when download finishes

        'reset everything
        ProgressBar1.Value = 0

        ' Any command-line argument means Form1_Load started a silent update, so nothing is asked:
        ' the executable is started with /AUTO when boxRun is checked, and the form closes either
        ' way.
        If My.Application.CommandLineArgs.Count > 0 Then
            If boxRun.Checked Then
                Shell(path + " /AUTO")
                Call Me.Close()
            Else
                Call Me.Close()
            End If
            Exit Sub
        End If
        ' In interactive use a checked boxRun starts the executable with /AUTO without asking;
        ' otherwise the user chooses between a plain start and just closing.
        If boxRun.Checked Then
            Shell(path + " /AUTO")
            Call Me.Close()
        Else
            Dim Dialog As DialogResult
            Dialog = MessageBox.Show("Would you like to run CCleaner now?", "Update completed", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If Dialog = DialogResult.Yes Then
                System.Diagnostics.Process.Start(path)
                Call Me.Close()
            Else
                Call Me.Close()
            End If
        End If

        Label5.Text = "Downloading: "
        Label6.Text = "Save to: "
        Label3.Text = "File size: "
        Label2.Text = "Download speed: "
        Label4.Text = ""
        txtFileName.Enabled = True
        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Rebuilds the config on every close: the old file is deleted and AppendText creates a new
    ''' one, holding lines only for options that are on. For example, with boxRun checked and the
    ''' proxy off, the file holds the single line "RunEXE:True".
    ''' </summary>
    Public Sub form_closing() Handles Me.FormClosing
        If My.Computer.FileSystem.FileExists(config) Then
            My.Computer.FileSystem.DeleteFile(config)
        End If
        Dim objWriter As IO.TextWriter
        objWriter = IO.File.AppendText(config)
        If boxRun.Checked = True Then
            objWriter.WriteLine("RunEXE:True")
        End If
        If ProxySettings.boxUseProxy.Checked = True Then
            objWriter.WriteLine("UseProxy:True")
            objWriter.WriteLine("ProxyName:" + ProxySettings.txtName.Text)
            objWriter.WriteLine("ProxyPass:" + ProxySettings.txtPass.Text)
            objWriter.WriteLine("ProxyPort:" + ProxySettings.txtPort.Text)
            objWriter.WriteLine("ProxySrvr:" + ProxySettings.txtServer.Text)
        End If
        objWriter.Close()
        ' When no option is on, nothing was written, so the empty file is removed; a missing
        ' config therefore means every option is at its default on the next Load.
        If My.Computer.FileSystem.FileExists(config) = True Then
            If GetSize(config) = 0 Then
                My.Computer.FileSystem.DeleteFile(config)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Converts byte counts to KB rounded to two places, e.g. length 10000 becomes 9.77 KB; speed
    ''' -1 is DoWork's marker for no measurement yet.
    ''' </summary>
    Public Sub ChangeTexts(ByVal length As Long, ByVal position As Integer, ByVal percent As Integer, ByVal speed As Double)
        'as its name says, it changes texts
        'it's used for progress report
        Label3.Text = "File Size: " & Math.Round((length / 1024), 2) & " KB"
        Label5.Text = "Downloading: " & txtFileName.Text
        Label4.Text = "Downloaded " & Math.Round((position / 1024), 2) & " KB of " & Math.Round((length / 1024), 2) & "KB (" & CStr(percent) & "%)"
        If speed = -1 Then
            Label2.Text = "Speed: calculating..."
        Else
            Label2.Text = "Speed: " & Math.Round((speed / 1024), 2) & " KB/s"
        End If
        ' DoWork keeps percent at 0 when the size is unknown, so the bar only moves when the
        ' server reports a length.
        ProgressBar1.Value = percent
    End Sub
    ''' <summary>
    ''' Because Form1_Load assigns Checked from the registry, this handler also runs at startup
    ''' whenever that assignment changes the box, rewriting or deleting the same Run value.
    ''' </summary>
    Private Sub boxStartup_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles boxStartup.CheckedChanged
        If boxStartup.Checked = True Then
            Dim wsh As Object
            wsh = CreateObject("WScript.Shell")
            ' The Run value is this program's path followed by " /BG"; that argument makes
            ' CommandLineArgs non-empty, which puts Form1_Load into silent-update mode at logon.
            wsh.RegWrite("HKLM\Software\Microsoft\Windows\CurrentVersion\Run\CCEnhancer", aName & " /BG")
        Else
            ' Errors while deleting, such as a missing value or no write access to HKLM, are
            ' ignored, so unchecking the box never raises.
            On Error Resume Next
            My.Computer.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True).DeleteValue("CCEnhancer")
        End If

    End Sub

    ''' <summary>
    ''' Order matters: paths must exist before the config is read, the executable must be located
    ''' before winapp is known, and only then can the rules date be shown or a silent download
    ''' start.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            aName = System.Reflection.Assembly.GetExecutingAssembly().GetModules()(0).FullyQualifiedName
            aPath = IO.Path.GetDirectoryName(aName)
            config = aPath + "\cc_config.ini"
            cc_portable = aPath + "\CCleaner.exe"
            cc64_portable = aPath + "\CCleaner64.exe"

            ' Only the presence of the Run value decides the box, not its content; a value
            ' pointing elsewhere still shows as checked.
            Dim wr = Registry.GetValue("HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion\Run", "CCEnhancer", Nothing)
            If wr Is Nothing Then
                boxStartup.Checked = False
            Else
                boxStartup.Checked = True
            End If

            If My.Computer.FileSystem.FileExists(config) Then
                Try
                    Dim objReader As New IO.StreamReader(config)
                    ' Peek returns -1 at end of file. Each line is tested on its own and unknown
                    ' lines are ignored; every proxy key, such as "ProxyPort:", is 10 characters
                    ' long, so Remove(0, 10) leaves the value, e.g. "ProxyPort:8080" gives "8080".
                    Do While objReader.Peek() > -1
                        Dim Line = objReader.ReadLine()
                        If Line = "RunEXE:True" Then
                            boxRun.Checked = True
                        End If
                        If Line = "UseProxy:True" Then
                            ProxySettings.boxUseProxy.Checked = True
                        End If
                        If Line.StartsWith("ProxyName:") Then
                            ProxySettings.txtName.Text = Line.Remove(0, 10)
                        End If
                        If Line.StartsWith("ProxyPass:") Then
                            ProxySettings.txtPass.Text = Line.Remove(0, 10)
                        End If
                        If Line.StartsWith("ProxyPort:") Then
                            ProxySettings.txtPort.Text = Line.Remove(0, 10)
                        End If
                        If Line.StartsWith("ProxySrvr:") Then
                            ProxySettings.txtServer.Text = Line.Remove(0, 10)
                        End If
                    Loop
                    ' A read error is swallowed by the empty Catch, leaving whatever settings were
                    ' read up to that point.
                    objReader.Close()
                Catch ex As Exception

                End Try
            End If
            Dim Path1 As Object
            ' Lookup order is the App Paths default value, then the 64-bit portable executable
            ' beside this program, then the 32-bit one; the first match sets path, dir and winapp
            ' together.
            Path1 = Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\ccleaner.exe", Nothing, Nothing)
            If Path1 Is Nothing = False Then
                path = Path1.ToString
                dir = FolderFromFileName(path)
                winapp = dir + "winapp2.ini"
            Else
                If My.Computer.FileSystem.FileExists(cc64_portable) Then
                    dir = FolderFromFileName(cc64_portable)
                    winapp = dir + "winapp2.ini"
                    path = cc64_portable
                Else
                    If My.Computer.FileSystem.FileExists(cc_portable) Then
                        dir = FolderFromFileName(cc_portable)
                        winapp = dir + "winapp2.ini"
                        path = cc_portable
                    Else
                        Dim Dialog As DialogResult
                        ' Yes opens the download page and closes the form; No keeps the form open
                        ' with download and startup disabled, leaving only the portable-install
                        ' menu to pick a folder.
                        Dialog = MessageBox.Show("CCleaner is not installed, would you like to visit the website now to download it? Click ""No"" if you wish to use the portable version. ", "CCleaner not installed", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                        If Dialog = DialogResult.Yes Then
                            System.Diagnostics.Process.Start("http://piriform.com/ccleaner")
                            Call Me.Close()
                        Else
                            btnDownload.Enabled = False
                            boxStartup.Enabled = False
                        End If
                    End If
                End If
            End If
            ' The rules file's last write time is shown as the last update time; when the file is
            ' missing, the delete menu is hidden because there is nothing to remove.
            If My.Computer.FileSystem.FileExists(winapp) Then
                txtLast.Text = "Rules Last Updated: " & System.IO.File.GetLastWriteTime(winapp)
            Else
                txtLast.Text = "The rules have not been downloaded yet."
                DeleteCustomRulesToolStripMenuItem.Visible = False
            End If
            ' Silent mode hides the form and downloads straight from the primary address into
            ' winapp, skipping the connection check and process termination that btnDownload
            ' performs.
            If My.Application.CommandLineArgs.Count > 0 Then
                ShowInTaskbar = False
                Opacity = 0
                WindowState = FormWindowState.Minimized
                Me.Visible = False
                txtFileName.Text = "http://content.ruleshost.example/files/winapp2.ini"
                whereToSave = winapp
                txtFileName.Enabled = False
                Label6.Text = "Save to: " & winapp
                btnDownload.Enabled = False
                BackgroundWorker1.RunWorkerAsync()
            End If
        Catch ex As System.Exception

        End Try
    End Sub
    ''' <summary>
    ''' Brings back the form that silent mode hid, undoing each of the hiding steps taken in
    ''' Form1_Load.
    ''' </summary>
    Private Sub NotifyIcon1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        Me.Visible = True
        WindowState = FormWindowState.Normal
        Opacity = 100
        ShowInTaskbar = True
    End Sub

   
    Private Sub DonateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DonateToolStripMenuItem.Click
        System.Diagnostics.Process.Start("http://ruleshost.example/donate/")
    End Sub

    Private Sub VisitWebsiteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VisitWebsiteToolStripMenuItem.Click
        System.Diagnostics.Process.Start("http://ruleshost.example")
    End Sub

    Private Sub OnlineDocumentationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnlineDocumentationToolStripMenuItem.Click
        System.Diagnostics.Process.Start("http://ruleshost.example/programs/ccleaner-enhancer/")
    End Sub

    ''' <summary>
    ''' Deletes permanently, bypassing the recycle bin; the label and menu are only reset when the
    ''' delete succeeds.
    ''' </summary>
    Private Sub DeleteCustomRulesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteCustomRulesToolStripMenuItem.Click
        If My.Computer.FileSystem.FileExists(winapp) Then
            Try
                My.Computer.FileSystem.DeleteFile(winapp, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                txtLast.Text = "The rules have not been downloaded yet."
                MsgBox("The custom rules were successfully removed.")
                DeleteCustomRulesToolStripMenuItem.Visible = False
            Catch ex As Exception
                MessageBox.Show("It looks like the rules aren't installed or you don't have permission to delete the file. You can manually remove the custom rules by deleting the following file: " + winapp)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Checks the primary server by requesting a small file before choosing a source, and puts the
    ''' chosen address in txtFileName, which DoWork reads as the download URL.
    ''' </summary>
    Private Sub btnDownload_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDownload.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            theRequest = DirectCast(System.Net.WebRequest.Create("http://content.ruleshost.example/files/confirm.txt"), System.Net.HttpWebRequest)
            If ProxySettings.boxUseProxy.Checked Then
                Dim objProxy As New System.Net.WebProxy(ProxySettings.txtServer.Text + ":" _
                    + ProxySettings.txtPort.Text, True)
                objProxy.Credentials = New System.Net.NetworkCredential(ProxySettings.txtName.Text, ProxySettings.txtPass.Text)
                theRequest.Proxy = objProxy
            End If

            theResponse = DirectCast(theRequest.GetResponse, System.Net.HttpWebResponse)
            txtFileName.Text = "http://content.ruleshost.example/files/winapp2.ini"
        Catch exception As Exception
            ' The fallback requests the rules file itself from the second server; if that answers,
            ' the same address becomes the download source.
            Try
                theRequest = DirectCast(System.Net.WebRequest.Create("http://www.uploadcentral.com/ruleshost/winapp2.ini"), System.Net.HttpWebRequest)
                If ProxySettings.boxUseProxy.Checked Then
                    Dim objProxy As New System.Net.WebProxy(ProxySettings.txtServer.Text + ":" _
                     + ProxySettings.txtPort.Text, True)
                    objProxy.Credentials = New System.Net.NetworkCredential(ProxySettings.txtName.Text, ProxySettings.txtPass.Text)
                    theRequest.Proxy = objProxy
                End If
                theResponse = DirectCast(theRequest.GetResponse, System.Net.HttpWebResponse)
                txtFileName.Text = "http://www.uploadcentral.com/ruleshost/winapp2.ini"
            Catch exc As Exception
                ' When both servers fail, downloading and portable install stay disabled until the
                ' program restarts.
                MessageBox.Show("Could not make a connection to the Rules Host server or the Upload Central server. Please see our online help for assistance." + Environment.NewLine + Environment.NewLine + "This error can be caused by incorrect proxy settings or a security product conflict.", "An error was encountered.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Cursor = Cursors.Default
                btnDownload.Enabled = False
                InstallForPortableCCleanerToolStripMenuItem.Enabled = False
                Exit Sub
            End Try
        End Try
        ' The check response is only closed here; DoWork opens its own request for the actual
        ' transfer.
        theResponse.Close()

        ' Every process under either name is killed, and a failing Kill, for instance on a process
        ' that has already exited, is ignored.
        If ProcessRunning("ccleaner") = True Then
            Dim ProcessList() As Process = System.Diagnostics.Process.GetProcessesByName("ccleaner")
            Dim pr As Process
            For Each pr In ProcessList
                Try
                    pr.Kill()
                Catch ex As Exception
                End Try
            Next pr
        End If

        If ProcessRunning("ccleaner64") = True Then
            Dim ProcessList() As Process = System.Diagnostics.Process.GetProcessesByName("ccleaner64")
            Dim pr As Process
            For Each pr In ProcessList
                Try
                    pr.Kill()
                Catch ex As Exception
                End Try
            Next pr
        End If

        ' The button and text box stay disabled until DownloadComplete enables them again.
        whereToSave = winapp
        txtFileName.Enabled = False
        Label6.Text = "Save to: " & winapp
        btnDownload.Enabled = False
        BackgroundWorker1.RunWorkerAsync()
    End Sub
    ''' <summary>
    ''' Used only by the server checks in btnDownload_Click and the portable install; DoWork
    ''' declares locals with the same names, so it never touches these.
    ''' </summary>
    Dim theResponse As System.Net.HttpWebResponse
    Dim theRequest As System.Net.HttpWebRequest

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        'set up Response and Request objects
        'we're extra careful here and proceed only if there was no error 
        Dim theResponse As System.Net.HttpWebResponse
        Dim theRequest As System.Net.HttpWebRequest
        'default form instances are per thread: read the proxy settings made on the form's thread
        Dim ProxySettings As ProxySettings = CType(Me.Invoke(New Func(Of ProxySettings)(Function() My.Forms.ProxySettings)), ProxySettings)
        Try
            theRequest = DirectCast(System.Net.WebRequest.Create(txtFileName.Text), System.Net.HttpWebRequest)
            If ProxySettings.boxUseProxy.Checked Then
                Dim objProxy As New System.Net.WebProxy(ProxySettings.txtServer.Text + ":" + ProxySettings.txtPort.Text, True)
                objProxy.Credentials = New System.Net.NetworkCredential(ProxySettings.txtName.Text, ProxySettings.txtPass.Text)
                theRequest.Proxy = objProxy
            End If
            theResponse = DirectCast(theRequest.GetResponse, System.Net.HttpWebResponse)
        Catch exception As Exception
            System.Windows.Forms.MessageBox.Show("An error occurred while downloading file. Possibe causes:" + ControlChars.CrLf + "1) File doesn't exist" + ControlChars.CrLf + "2) Remote server error", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            'but because it obviously has failed, we should do Invoke DownloadComplete(true), 'cause true means cancelled
            Me.Invoke(New DownloadCompleteSafe(AddressOf DownloadComplete), True)
            'also, we may call BackgroundWorker1.CancelAsync() to cancel backgroundworker
            'but I don't want to, as I have nothing to do after download cancelled.
            'so finally, we'll caal exit sub
            Exit Sub
        End Try

        ' ContentLength is -1 when the server sends no length; the FileSize > 0 test below then
        ' keeps percent at 0.
        Dim FileSize As Long
        FileSize = theResponse.ContentLength()

        Dim bufferSize As Integer
        bufferSize = 4096

        Dim bytesTotal As Integer = 0
        Dim percent As Short

        ' First report shows the size with 0 bytes, 0% and speed 0 before any data is read.
        Me.Invoke(New ChangeTextsSafe(AddressOf ChangeTexts), FileSize, 0, 0, 0)

        ' FileMode.Create truncates an existing rules file at once, so the old rules are gone from
        ' this point even if the transfer fails.
        Dim writeStream As New System.IO.FileStream(whereToSave, IO.FileMode.Create)

        ' The stopwatch runs only from the start of each read to the end of its write, and
        ' accumulates over five cycles before being reset.
        Dim sw As New Stopwatch
        Dim bytesPersec As Double = -1
        Dim counter As Integer = 0
        Dim bytesCounted As Integer = 0

        Try
            While True
                If Me.BackgroundWorker1.CancellationPending = True Then
                    Exit While
                Else
                    'find out bytesPersec
                    sw.Start()

                    ' A fresh buffer is read each cycle; Read may return fewer than 4096 bytes,
                    ' and 0 means the stream has ended.
                    Dim bytes() As Byte = New Byte(bufferSize - 1) {}
                    Dim bytesRead As Integer
                    'read bytes
                    bytesRead = theResponse.GetResponseStream().Read(bytes, 0, bufferSize)

                    'increment bytesTotal, this is used to determine our percentage
                    bytesTotal += bytesRead
                    ' For example, 2048 of 8192 bytes gives 204800 / 8192 = 25, stored in percent
                    ' as 25.
                    If FileSize > 0 Then percent = bytesTotal * 100 / FileSize

                    'tell the form how many bytes and percent has been downloaded
                    Me.Invoke(New ChangeTextsSafe(AddressOf ChangeTexts), FileSize, bytesTotal, percent, bytesPersec)

                    If bytesRead = 0 Then
                        Exit While
                    End If

                    'write to file
                    writeStream.Write(bytes, 0, bytesRead)

                    'calculating bytesPersec
                    sw.Stop()
                    counter += 1
                    bytesCounted += bytesRead
                    ' For example, five reads of 4096 bytes (20480) in 0.5 seconds give 40960
                    ' bytes per second, shown as 40 KB/s; the counters then start a new window.
                    If counter >= 5 Then 'calculate every 5 cycles
                        bytesPersec = bytesCounted / sw.Elapsed.TotalSeconds
                        sw.Reset()
                        counter = 0
                        bytesCounted = 0
                    End If
                End If
            End While
        Finally
            'finish writing to file
            theResponse.GetResponseStream.Close()
            writeStream.Close()
        End Try

        'unless BackgroundWorker1.CancellationPending became True, download has completed
        If BackgroundWorker1.CancellationPending = True Then
            'download has been cancelled. let the form know about that
            'first, delete the incomplete file
            System.IO.File.Delete(whereToSave)
            'then let the form know that it has been cancelled
            Me.Invoke(New DownloadCompleteSafe(AddressOf DownloadComplete), True)
        Else
            'download has been completed, let the form know too
            Me.Invoke(New DownloadCompleteSafe(AddressOf DownloadComplete), False)
            'we're done. BackgroundWorker1 will finish
        End If
    End Sub

    ''' <summary>
    ''' Downloads rules into a folder the user picks instead of winapp, after checking that the
    ''' folder holds either executable and using the same two-server check as btnDownload_Click.
    ''' </summary>
    Private Sub InstallForPortableCCleanerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InstallForPortableCCleanerToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        Dim folderDlg As New FolderBrowserDialog
        folderDlg.Description = "Please select the directory containing portable CCleaner."
        folderDlg.ShowNewFolderButton = False
        ' Show the FolderBrowserDialog.
        Dim result As DialogResult = folderDlg.ShowDialog()
        If (result = DialogResult.OK) Then
            Dim folderName As String
            folderName = folderDlg.SelectedPath
            If My.Computer.FileSystem.FileExists(folderName + "\CCleaner.exe") = False AndAlso My.Computer.FileSystem.FileExists(folderName + "\CCleaner64.exe") = False Then
                MsgBox("CCleaner.exe could not be found in the directory you selected.")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' Only processes named "ccleaner" are killed here, unlike btnDownload_Click, which
            ' also kills "ccleaner64".
            Dim ProcessList() As Process = System.Diagnostics.Process.GetProcessesByName("ccleaner")
            Dim pr As Process
            For Each pr In ProcessList
                Try
                    pr.Kill()
                Catch ex As Exception
                End Try
            Next pr
            Try
                theRequest = DirectCast(System.Net.WebRequest.Create("http://content.ruleshost.example/files/confirm.txt"), System.Net.HttpWebRequest)
                If ProxySettings.boxUseProxy.Checked Then
                    Dim objProxy As New System.Net.WebProxy(ProxySettings.txtServer.Text + ":" _
                        + ProxySettings.txtPort.Text, True)
                    objProxy.Credentials = New System.Net.NetworkCredential(ProxySettings.txtName.Text, ProxySettings.txtPass.Text)
                    theRequest.Proxy = objProxy
                End If

                theResponse = DirectCast(theRequest.GetResponse, System.Net.HttpWebResponse)
                txtFileName.Text = "http://content.ruleshost.example/files/winapp2.ini"
            Catch exception As Exception
                Try
                    theRequest = DirectCast(System.Net.WebRequest.Create("http://www.uploadcentral.com/ruleshost/winapp2.ini"), System.Net.HttpWebRequest)
                    If ProxySettings.boxUseProxy.Checked Then
                        Dim objProxy As New System.Net.WebProxy(ProxySettings.txtServer.Text + ":" _
                         + ProxySettings.txtPort.Text, True)
                        objProxy.Credentials = New System.Net.NetworkCredential(ProxySettings.txtName.Text, ProxySettings.txtPass.Text)
                        theRequest.Proxy = objProxy
                    End If
                    theResponse = DirectCast(theRequest.GetResponse, System.Net.HttpWebResponse)
                    txtFileName.Text = "http://www.uploadcentral.com/ruleshost/winapp2.ini"
                Catch exc As Exception
                    ' On this failure path only a message is shown; the download controls stay as
                    ' they were.
                    MsgBox("Could not make a connection to the Rules Host server or the Upload Central server. Please see our online help for assistance.")
                    Exit Sub
                End Try
            End Try
            theResponse.Close()
            ' The rules go into the chosen folder, so the rules file of a located installation is
            ' left unchanged; Label6 is not updated on this path.
            whereToSave = folderName + "\winapp2.ini"
            txtFileName.Enabled = False
            btnDownload.Enabled = False
            BackgroundWorker1.RunWorkerAsync()
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub HowDoIToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HowDoIToolStripMenuItem.Click
        System.Diagnostics.Process.Start("http://ruleshost.example/programs/ccleaner-enhancer/start-with-windows-issues/")
    End Sub

    ''' <summary>
    ''' Shows the proxy form modally; its default instance keeps the entered values after closing,
    ''' and the download code and form_closing read them from there.
    ''' </summary>
    Private Sub ProxySettings_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuProxySettings.Click
        ProxySettings.ShowDialog()
    End Sub
End Class

Imports System.IO
Imports Xunit

Public Class StartTests
    Inherits ProgramFolder

    ''' <summary>
    ''' With CCleaner.exe in the program's folder and no rules there, download is enabled and
    ''' txtLast says none were fetched.
    ''' </summary>
    <Fact>
    Public Sub WithCCleanerBesideTheProgramDownloadIsReady()
        NewStart(Sub(form)
                     Assert.True(form.btnDownload.Enabled)
                     Assert.Equal("The rules have not been downloaded yet.", form.txtLast.Text)
                 End Sub)
    End Sub

    <Fact>
    Public Sub WithRulesBesideItShowsTheirDate()
        File.WriteAllText(Beside("winapp2.ini"), "[Rule]")
        ' The date text is the rules file's last write time in the default ToString format of the
        ' current culture.
        NewStart(Sub(form) Assert.Equal("Rules Last Updated: " & File.GetLastWriteTime(Beside("winapp2.ini")).ToString(), form.txtLast.Text))
    End Sub

    <Fact>
    Public Sub WithoutCCleanerAnsweringNoLeavesDownloadDisabled()
        ' Folder is shared by every test and Clean does not restore CCleaner.exe, so the Finally
        ' must move it back.
        File.Move(Beside("CCleaner.exe"), Beside("CCleaner.away"))
        Try
            NewStart(Sub(form)
                         Assert.StartsWith("CCleaner is not installed", Boxes.Single())
                         Assert.False(form.btnDownload.Enabled)
                         Assert.False(form.boxStartup.Enabled)
                     End Sub)
        Finally
            File.Move(Beside("CCleaner.away"), Beside("CCleaner.exe"))
        End Try
    End Sub
End Class

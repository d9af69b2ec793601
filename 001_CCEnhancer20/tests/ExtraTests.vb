Imports System.IO
Imports Microsoft.Win32
Imports Xunit

'The Extra menu and the startup box.
Public Class ExtraTests
    Inherits ProgramFolder

    ''' <summary>
    ''' The chosen folder holds only CCleaner64.exe, an empty file, and the program accepts it; the
    ''' rules go there and not beside the program.
    ''' </summary>
    <Fact>
    Public Sub InstallForPortableCCleanerSavesTheRulesInTheChosenFolder()
        Serve("content.ruleshost.example/files/confirm.txt", "online")
        Serve("content.ruleshost.example/files/winapp2.ini", "[Portable]")
        ' Under Served, so the next test's constructor removes it with the rest of the served
        ' files.
        ChosenFolder = Directory.CreateDirectory(Path.Combine(Served, "portable")).FullName
        File.WriteAllText(Path.Combine(ChosenFolder, "CCleaner64.exe"), "")
        NewStart(Sub(form)
                     ' The folder dialog opens modally and ProgramFolder's timer fills in
                     ' ChosenFolder and clicks OK.
                     form.InstallForPortableCCleanerToolStripMenuItem.PerformClick()
                     WaitUntil(Function() form.IsDisposed)
                 End Sub)
        Assert.Equal("[Portable]", File.ReadAllText(Path.Combine(ChosenFolder, "winapp2.ini")))
        Assert.False(File.Exists(Beside("winapp2.ini")))
    End Sub

    ''' <summary>
    ''' An empty folder is refused: the only box is the not-found message and no rules are written
    ''' there.
    ''' </summary>
    <Fact>
    Public Sub InstallForPortableCCleanerRefusesAFolderWithoutIt()
        Serve("content.ruleshost.example/files/confirm.txt", "online")
        Serve("content.ruleshost.example/files/winapp2.ini", "[Portable]")
        ChosenFolder = Directory.CreateDirectory(Path.Combine(Served, "empty")).FullName
        NewStart(Sub(form) form.InstallForPortableCCleanerToolStripMenuItem.PerformClick())
        Assert.Equal("CCleaner.exe could not be found in the directory you selected.", Boxes.Single())
        Assert.False(File.Exists(Path.Combine(ChosenFolder, "winapp2.ini")))
    End Sub

    <Fact>
    Public Sub DeleteCustomRulesRemovesThem()
        File.WriteAllText(Beside("winapp2.ini"), "[Rule]")
        NewStart(Sub(form)
                     ' The menu item is shown while winapp2.ini exists and hidden after it is
                     ' deleted.
                     Assert.True(form.DeleteCustomRulesToolStripMenuItem.Available)
                     form.DeleteCustomRulesToolStripMenuItem.PerformClick()
                     Assert.False(File.Exists(Beside("winapp2.ini")))
                     Assert.Equal("The rules have not been downloaded yet.", form.txtLast.Text)
                     Assert.False(form.DeleteCustomRulesToolStripMenuItem.Available)
                 End Sub)
        Assert.Equal("The custom rules were successfully removed.", Boxes.Single())
    End Sub

    <Fact>
    Public Sub UpdateOnStartupWritesTheRunEntryAndUntickingDeletesIt()
        NewStart(Sub(form) form.boxStartup.Checked = True)
        ' Ticking the box writes the program's own path with /BG under HKLM Run, the argument that
        ' starts background mode.
        Assert.Equal(Beside("CCEnhancer20.exe") & " /BG", Registry.GetValue(RunKey, "CCEnhancer", Nothing))
        NewStart(Sub(form)
                     ' The next start ticks the box from the value it finds; unticking it deletes
                     ' the value, and GetValue then falls back to Nothing.
                     Assert.True(form.boxStartup.Checked)
                     form.boxStartup.Checked = False
                 End Sub)
        Assert.Null(Registry.GetValue(RunKey, "CCEnhancer", Nothing))
    End Sub
End Class

Imports System.IO
Imports Resx = Blade_Runner_NGI.My.Resources.Resources
Imports Blade_Runner_NGI.My

''' <summary>
''' These tests run a full install from /D into a new folder on /G, then inspect the files left
''' behind.
''' </summary>
Public Class InstallTests

    ''' <summary>Picks a language and a target, waits for the disc and clicks Start.</summary>
    Private Function StartInstall(ByVal gui As GUI, ByVal folder As String, ByVal language As String) As GUI
        gui.cbxLanguage.SelectedItem = language
        gui.txtZiel.Text = folder
        ' Start checks both the target drive and the disc, so the click waits until both are
        ' ready.
        Ui.Pump(Function() gui.CDgefunden AndAlso gui.Quellverzeichnis = Drives.Disc)
        gui.btnStart.PerformClick()
        Return gui
    End Function

    <Fact>
    Public Sub InstallCopiesTheDiscsAndPatchesTheGame()
        Drives.LayDisc()
        Dim folder = Drives.NewTarget()
        ' A file already in the target keeps its content, as the check after the run shows.
        File.WriteAllText(folder & "/VQA1.VQA", "already there")
        ' Deleting any old shortcut first means its absence afterwards shows that an unticked box
        ' creates none.
        File.Delete(Shortcut)
        Ui.Run(Sub()
                   Dim gui = StartInstall(Ui.Start(), folder, "Spanish")
                   ' Waiting for the worker as well as the dialog ensures the run has fully ended
                   ' before files are checked.
                   Ui.Pump(Function() Ui.Saw("Finished!") AndAlso Not gui.Wizard.IsBusy)
                   Assert.True(Ui.Saw("On www.oldgames-setup.example you can search for a file called 'HDFRAMES.DAT'."))
                   Assert.Equal("Finished!", gui.lblStatus.Text)
                   Assert.Equal("Finished!", gui.lblWelcome.Text)
                   Assert.Equal(gui.reqSpeicher, gui.ProgressBar1.Value)
                   Assert.True(gui.HasFinished)
                   ' Spanish selects the Spanish INI from the resources.
                   Assert.Equal(Resx.BLADE_SPA, File.ReadAllBytes(folder & "/BLADE.INI"))
                   Assert.Equal(Resx.BLADEEXE, File.ReadAllBytes(folder & "/BLADE.EXE"))
                   ' The disc pictures are drawn on the main window itself, not on a hidden one of the worker's.
                   Dim windows = Process.Start(New ProcessStartInfo("xdotool", "search --name ^" & gui.Text & "$") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                   ' Exactly one window must carry the form's title.
                   Assert.Equal(1, windows.StandardOutput.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Length)
               End Sub)
        Assert.Equal("already there", File.ReadAllText(folder & "/VQA1.VQA"))
        ' Files copied from the disc keep the 1997 times that LayDisc gave them.
        For Each file In {"2.TLK", "3.TLK", "OUTTAKE4.MIX"}
            Assert.Equal(New Date(1997, 6, 1, 12, 0, 0), IO.File.GetLastWriteTime(folder & "/" & file))
        Next
        ' CDFRAMES.DAT from BASE ends up under the name HDFRAMES.DAT, and no file is left under
        ' the old name.
        Assert.Equal("disc BASE/CDFRAMES.DAT", File.ReadAllText(folder & "/HDFRAMES.DAT"))
        Assert.False(File.Exists(folder & "/CDFRAMES.DAT"))
        ' The patched executable and icon carry their own fixed write times, not the copy time.
        Assert.Equal(New Date(2011, 11, 1, 9, 20, 50), File.GetLastWriteTime(folder & "/BLADE.EXE"))
        Assert.Equal(New Date(2011, 11, 8, 12, 25, 24), File.GetLastWriteTime(folder & "/BLADE.ICO"))
        For Each file In {"replaying.sdb", "Patch.bat", "aqrit.cfg", "DDraw.dll"}
            Assert.True(IO.File.Exists(folder & "/" & file), file)
        Next
        ' No dgVoodoo files appear when the option is left unticked.
        Assert.False(File.Exists(folder & "/dgVoodoo.conf"))
        Assert.False(File.Exists(Shortcut))
    End Sub

    ''' <summary>
    ''' The forward slash works here because the tests run under Mono.
    ''' </summary>
    Private ReadOnly Shortcut As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory) & "/Blade Runner.lnk"

    <Fact>
    Public Sub DesktopShortcutWhenTicked()
        Drives.LayDisc()
        Dim folder = Drives.NewTarget()
        File.Delete(Shortcut)
        Ui.Run(Sub()
                   Dim gui = Ui.Start()
                   gui.chkDesktop.Checked = True
                   StartInstall(gui, folder, "German")
                   Ui.Pump(Function() Ui.Saw("Finished!") AndAlso Not gui.Wizard.IsBusy)
               End Sub)
        ' The shortcut is written as text lines, and its target joins folder and file with a
        ' backslash.
        Assert.Contains("TargetPath=" & folder & "\BLADE.EXE", File.ReadAllLines(Shortcut))
    End Sub

    <Fact>
    Public Sub StartChecksTheDriveTheDiscAndTheFolder()
        Drives.LayDisc("BASE/BLADE.EXE")
        Ui.Run(Sub()
                   Dim gui = Ui.Start()
                   ' No target has been typed yet, so the drive check fails first.
                   gui.btnStart.PerformClick()
                   Assert.True(Ui.Saw("The target directory cannot be accessed."))
                   gui.txtZiel.Text = Drives.Target & "/Blade Runner"
                   Ui.Pump(Function() gui.CDgefunden)
                   ' The drive is now reachable, but BLADE.EXE is missing from the disc, so the
                   ' disc check fails next.
                   gui.btnStart.PerformClick()
                   Assert.True(Ui.Saw("The Blade Runner installation disc couldn't be found."))
                   Drives.LayDisc()
                   ' A path containing Windows is rejected: no worker starts and no folder is
                   ' created.
                   gui.txtZiel.Text = Drives.Target & "/Windows/Blade Runner"
                   Ui.Pump(Function() gui.Quellverzeichnis = Drives.Disc)
                   gui.btnStart.PerformClick()
                   Assert.True(Ui.Saw("You selected an invalid installation directory which is probably system related."))
                   Assert.False(gui.Wizard.IsBusy)
               End Sub)
        Assert.False(Directory.Exists(Drives.Target & "/Windows"))
    End Sub

    <Fact>
    Public Sub MissingDiscIsAskedForUntilItAppears()
        ' Without disc 2's file, the worker keeps asking; two prompts prove it repeats until the
        ' file appears.
        Drives.LayDisc("CD2/2.TLK")
        Dim folder = Drives.NewTarget()
        Ui.Run(Sub()
                   Dim gui = StartInstall(Ui.Start(), folder, "German")
                   Ui.Pump(Function() Ui.Times("Please insert Disc 2.") >= 2)
                   File.WriteAllText(Drives.Disc & "/CD2/2.TLK", "disc 2")
                   Ui.Pump(Function() Ui.Saw("Finished!") AndAlso Not gui.Wizard.IsBusy)
               End Sub)
        Assert.Equal("disc 2", File.ReadAllText(folder & "/2.TLK"))
    End Sub

End Class

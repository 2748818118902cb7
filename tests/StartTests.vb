Imports Blade_Runner_NGI.My

Public Class StartTests

    <Fact>
    Public Sub SplashOpensMainWindowAndCloses()
        Ui.Run(Sub()
                   ' The splash is taken before Ui.Start so the test can check it is disposed
                   ' afterwards.
                   Dim splash = MyProject.Forms.Init
                   Dim gui = Ui.Start()
                   Assert.True(splash.IsDisposed)
                   ' The fade-in is over once opacity reaches at least 0.95.
                   Assert.True(gui.Opacity >= 0.95)
                   Assert.Equal("Blade Runner # NGI 3.1", gui.lblGame.Text)
                   Assert.Equal("Hi " & Environment.UserName & "!", gui.lblWelcome.Text)
                   Assert.StartsWith("Welcome to the Blade Runner setup program.", gui.lblText.Text)
                   Assert.Equal("C:\Games\Blade Runner", gui.txtZiel.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub WithoutAdministratorRightsItSaysSoAndExits()
        ' The build is copied to a temporary folder so the unprivileged user nobody can run it
        ' without administrator rights.
        Dim folder = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
        For Each file In IO.Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory)
            IO.File.Copy(file, IO.Path.Combine(folder, IO.Path.GetFileName(file)))
        Next
        Dim program = Process.Start("runuser", "-u nobody -- env HOME=/tmp mono " & folder & "/BladeRunnerNGI.exe")
        ' Clicks the OK button of the "Error" window, 22 px above its bottom edge at the
        ' horizontal centre.
        Dim clickOk = Process.Start("sh", "-c ""eval $(xdotool search --sync --name '^Error$' getwindowgeometry --shell); xdotool mousemove $((X + WIDTH / 2)) $((Y + HEIGHT - 22)) click 1""")
        Dim answered = clickOk.WaitForExit(30000)
        Dim exited = program.WaitForExit(30000)
        ' pgrep exits with 1 when nothing matches, proving the program started no second copy of
        ' itself.
        Dim others = Process.Start("pgrep", "-u nobody -f BladeRunnerNGI")
        others.WaitForExit()
        Process.Start("pkill", "-u nobody -f BladeRunnerNGI").WaitForExit()
        IO.Directory.Delete(folder, True)
        Assert.True(answered, "no window ""Error"" came up")
        Assert.True(exited)
        Assert.Equal(0, program.ExitCode)
        Assert.Equal(1, others.ExitCode)
    End Sub

End Class

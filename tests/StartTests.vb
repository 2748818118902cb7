Imports Blade_Runner_NGI.My

Public Class StartTests

    <Fact>
    Public Sub SplashOpensMainWindowAndCloses()
        Ui.Run(Sub()
                   Dim splash = MyProject.Forms.Init
                   Dim gui = Ui.Start()
                   Assert.True(splash.IsDisposed)
                   Assert.True(gui.Opacity >= 0.95)
                   Assert.Equal("Blade Runner # NGI 3.1", gui.lblGame.Text)
                   Assert.Equal("Hi " & Environment.UserName & "!", gui.lblWelcome.Text)
                   Assert.StartsWith("Welcome to the Blade Runner setup program.", gui.lblText.Text)
                   Assert.Equal("C:\Games\Blade Runner", gui.txtZiel.Text)
               End Sub)
    End Sub

End Class

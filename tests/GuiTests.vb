Imports System.IO
Imports Blade_Runner_NGI.My
Imports Resx = Blade_Runner_NGI.My.Resources.Resources

''' <summary>
''' Each test runs its steps through Ui.Run on the one shared UI thread. The tests wait with Ui.Pump
''' wherever the window updates on timers.
''' </summary>
Public Class GuiTests

    <Fact>
    Public Sub TypingOrBrowsingSetsTheTarget()
        Ui.Run(Sub()
                   Dim gui = Ui.Start()
                   ' Typing alone updates Zielverzeichnis; no browse is needed.
                   gui.txtZiel.Text = "D:\Spiele\Blade Runner"
                   Assert.Equal("D:\Spiele\Blade Runner", gui.Zielverzeichnis)
                   ' The browse dialog is answered with Ui's default OK, so the path preset here
                   ' is the one it returns.
                   gui.Ordner.SelectedPath = Drives.Target
                   gui.btnBrowse.PerformClick()
                   Assert.Equal(Drives.Target, gui.Zielverzeichnis)
                   Assert.Equal(Drives.Target, gui.txtZiel.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub FreeSpaceFollowsTheTargetDrive()
        Ui.Run(Sub()
                   Dim gui = Ui.Start()
                   gui.txtZiel.Text = Drives.Target & "/Blade Runner"
                   ' The label is not set at once, so the test pumps messages until it changes.
                   Ui.Pump(Function() gui.lblSpeicher.Text.StartsWith("Free space: "))
                   ' Both separators are allowed because the number is formatted for the current
                   ' culture.
                   Assert.Matches("^Free space: [0-9.,]+ Gb$", gui.lblSpeicher.Text)
                   Assert.Equal(Color.GreenYellow, gui.lblSpeicher.ForeColor)
                   Assert.True(gui.CDgefunden)
                   ' A drive with no free room reads 0 Gb and turns pink, where /G showed green.
                   gui.txtZiel.Text = "/H/Blade Runner"
                   Ui.Pump(Function() gui.lblSpeicher.Text = "Free space: 0 Gb")
                   Assert.Equal(Color.LightPink, gui.lblSpeicher.ForeColor)
                   ' A Windows drive path is unreachable here; this leaves CDgefunden False, and
                   ' Start then reports the target as inaccessible.
                   gui.txtZiel.Text = "C:\Games\Blade Runner"
                   Ui.Pump(Function() gui.lblSpeicher.Text = "Drive is not accessible.")
                   Assert.False(gui.CDgefunden)
               End Sub)
    End Sub

    <Fact>
    Public Sub DiscIconTellsWhereTheDiscIs()
        ' The disc is laid without BLADE.EXE, so at first it is not recognised.
        Drives.LayDisc("BASE/BLADE.EXE")
        Ui.Run(Sub()
                   Dim gui = Ui.Start()
                   Ui.Raise(gui.imgDisc, "OnClick", EventArgs.Empty)
                   Assert.True(Ui.Saw("Couldn't find the Blade Runner installation disc."))
                   Drives.LayDisc()
                   ' Disc detection runs in the background, so the test waits until the source
                   ' folder switches to /D.
                   Ui.Pump(Function() gui.Quellverzeichnis = Drives.Disc)
                   ' One pixel of each image is enough to tell the found-disc picture apart from
                   ' the others.
                   Assert.Equal(Pixel(Resx.design_disc_found), Pixel(gui.imgDisc.Image))
                   Ui.Raise(gui.imgDisc, "OnClick", EventArgs.Empty)
                   Assert.True(Ui.Saw("Disc found in /D. You can proceed with the installation."))
               End Sub)
    End Sub

    <Fact>
    Public Sub LanguageChoiceSetsSprache()
        Ui.Run(Sub()
                   ' No splash or fade-in is needed here, so the form is taken directly without
                   ' Ui.Start.
                   Dim gui = MyProject.Forms.GUI
                   gui.cbxLanguage.SelectedItem = "Italian"
                   Assert.Equal("ITA", gui.Sprache)
               End Sub)
    End Sub

    <Fact>
    Public Sub DgVoodooFilesOnlyWhenChosen()
        Ui.Run(Sub()
                   Dim gui = MyProject.Forms.GUI
                   gui.Zielverzeichnis = Drives.NewTarget()
                   ' With chkNGLIDE unticked, setup_nGlide writes nothing into the target.
                   gui.setup_nGlide()
                   Assert.Empty(Directory.GetFiles(gui.Zielverzeichnis))
                   ' Ticking the box shows the dgVoodoo notice, which Ui closes with OK.
                   gui.chkNGLIDE.Checked = True
                   Assert.True(Ui.Saw("DirectDraw Wrapper powered by dgVoodoo 2"))
                   gui.setup_nGlide()
                   Assert.Equal(Resx.dgVoodooCfg, File.ReadAllBytes(gui.Zielverzeichnis & "/dgVoodoo.conf"))
                   For Each name In {"dgVoodooCpl.exe", "D3D8.dll", "D3DImm.dll", "DDraw.dll"}
                       Assert.True(File.Exists(gui.Zielverzeichnis & "/" & name), name)
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub ExitAndCancel()
        Ui.Run(Sub()
                   Dim gui = Ui.Start()
                   gui.HasFinished = False
                   ' Answering No to the unfinished-setup question keeps the program open and
                   ' leads to the "Cool!" dialog.
                   Ui.Reply("Setup hasn't finished yet.", "No")
                   Ui.Raise(gui.pbExit, "OnClick", EventArgs.Empty)
                   Assert.True(Ui.Saw("Cool!"))
                   Ui.Reply("Are you sure you want to cancel?", "No")
                   gui.btnCancel.PerformClick()
                   Assert.True(gui.Visible)
                   Ui.Reply("Are you sure you want to cancel?", "Yes")
                   gui.btnCancel.PerformClick()
                   Assert.True(gui.IsDisposed)
                   ' On a freshly started window, the exit picture disposes the form.
                   gui = Ui.Start()
                   Ui.Raise(gui.pbExit, "OnClick", EventArgs.Empty)
                   Assert.True(gui.IsDisposed)
               End Sub)
    End Sub

    <Fact>
    Public Sub WindowMovesHoversAndPaints()
        Ui.Run(Sub()
                   Dim gui = MyProject.Forms.GUI
                   Dim start = gui.Location
                   ' Pressing at (10, 10) and dragging to (40, 30) moves the window by (30, 20).
                   Ui.Raise(gui, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
                   Ui.Raise(gui, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 40, 30, 0))
                   Assert.Equal(start + New Size(30, 20), gui.Location)
                   Ui.Raise(gui.pbExit, "OnMouseEnter", EventArgs.Empty)
                   Ui.Raise(gui.imgOrdner, "OnMouseEnter", EventArgs.Empty)
                   Assert.Equal(Pixel(Resx.exit_2), Pixel(gui.pbExit.BackgroundImage))
                   Assert.Equal(Pixel(Resx.ordner_2), Pixel(gui.imgOrdner.BackgroundImage))
                   Ui.Raise(gui.pbExit, "OnMouseLeave", EventArgs.Empty)
                   Ui.Raise(gui.imgOrdner, "OnMouseLeave", EventArgs.Empty)
                   Assert.Equal(Pixel(Resx._exit), Pixel(gui.pbExit.BackgroundImage))
                   Assert.Equal(Pixel(Resx.ordner), Pixel(gui.imgOrdner.BackgroundImage))
                   Using canvas As New Bitmap(800, 400), g = Graphics.FromImage(canvas)
                       ' This calls the form's own paint handler with a bitmap's Graphics. Each
                       ' checked point lies inside the image the handler draws there.
                       gui.Zeichnen(gui, New PaintEventArgs(g, New Rectangle(0, 0, 800, 400)))
                       Assert.Equal(Pixel(Resx.setup), canvas.GetPixel(30, 300))
                       Assert.Equal(Pixel(Resx.gnome_dev_cdrom_audio), canvas.GetPixel(20, 20))
                       Assert.Equal(Pixel(Resx.install), canvas.GetPixel(100, 100))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub AutoplayOnceTheTargetDriveIsReady()
        Drives.LayDisc()
        ' A real wave file from the resources is placed on the disc, so autoplay has something to
        ' play.
        Using sound = File.Create(Drives.Disc & "/AUTOPLAY.WAV")
            Resx.sndSplsh.CopyTo(sound)
        End Using
        Ui.Run(Sub()
                   Dim gui = Ui.Start()
                   Ui.Pump(Function() gui.Quellverzeichnis = Drives.Disc)
                   ' Plays only turns True once the Audio1 timer has stopped itself, which does
                   ' not happen before a usable target is set.
                   Assert.False(Blade_Runner_NGI.Audio.Plays)
                   gui.txtZiel.Text = Drives.Target & "/Blade Runner"
                   Ui.Pump(Function() Blade_Runner_NGI.Audio.Plays)
               End Sub)
    End Sub

    <Fact>
    Public Sub GetFileLengthIsZeroForAMissingFile()
        Dim file = Drives.NewTarget() & "/BLADE.EXE"
        IO.File.WriteAllText(file, "12345")
        Ui.Run(Sub()
                   ' The file holds "12345", so its length is 5; a missing file yields 0 instead
                   ' of an exception.
                   Assert.Equal(5L, MyProject.Forms.GUI.GetFileLength(file))
                   Assert.Equal(0L, MyProject.Forms.GUI.GetFileLength(file & ".missing"))
               End Sub)
    End Sub

    Private Function Pixel(ByVal image As Image) As Color
        ' Samples pixel (1, 1); the cast fails for any image that is not a Bitmap.
        Return CType(image, Bitmap).GetPixel(1, 1)
    End Function

End Class

Imports System.IO
Imports Microsoft.Win32

Module Setup
    ''' <summary>
    ''' Draws the first of four pictures into the fixed 594×201 area at (200, 150) straight onto the
    ''' form's surface; Zeichnen2 to Zeichnen4 do the same with the next pictures. The drawing does
    ''' not persist, so the next repaint of the form erases it.
    ''' </summary>
    Public Sub Zeichnen()
        Using Grafik = GUI.CreateGraphics()
            Grafik.DrawImage(My.Resources.SCRN01, 200, 150, 594, 201)
        End Using
    End Sub
    Public Sub Zeichnen2()
        Using Grafik = GUI.CreateGraphics()
            Grafik.DrawImage(My.Resources.SCRN02, 200, 150, 594, 201)
        End Using
    End Sub
    Public Sub Zeichnen3()
        Using Grafik = GUI.CreateGraphics()
            Grafik.DrawImage(My.Resources.SCRN03, 200, 150, 594, 201)
        End Using
    End Sub
    Public Sub Zeichnen4()
        Using Grafik = GUI.CreateGraphics()
            Grafik.DrawImage(My.Resources.SCRN04, 200, 150, 594, 201)
        End Using
    End Sub

    Public Sub Start()
        ' A False CDgefunden means the target drive could not be reached, not that the disc is
        ' missing: a path such as C:\Games on a machine without that drive leaves it False.
        If GUI.CDgefunden = True Then
            If My.Computer.FileSystem.FileExists(GUI.Quellverzeichnis & GUI.Suchdatei) Then
                ' Rejects a target whose path contains WINDOWS in any letter case, contains
                ' "System" with exactly that casing, is the bare C:\ root, or equals SysWOW64. For
                ' example, "/G/Windows/Blade Runner" upper-cases to a path containing WINDOWS, so
                ' it is refused and no worker starts.
                If Not (GUI.Zielverzeichnis.ToUpper.Contains("WINDOWS") Or GUI.Zielverzeichnis.Contains("System") Or GUI.Zielverzeichnis = "C:\" Or GUI.Zielverzeichnis = GUI.SysWOW64) Then

                    My.Computer.Audio.Play(My.Resources.blader, AudioPlayMode.BackgroundLoop)
                    ' The progress bar is scaled to the space the install needs, and it reaches
                    ' this maximum when the install finishes.
                    GUI.ProgressBar1.Maximum = GUI.reqSpeicher
                    ' Stops and disables the Disc timer so its ticks cannot run during the
                    ' install; the Status timer takes over.
                    GUI.Disc.Stop()
                    GUI.Disc.Enabled = False
                    GUI.Status.Enabled = True
                    GUI.Status.Start()
                    GUI.lblWelcome.Text = "Installing ..."
                    GUI.lblWelcome.Height = 20
                    GUI.lblText.Height = 50
                    GUI.lblText.Text = "Please wait while installing " & GUI.Spielname & ". Got problems with other classics? Visit http://www.classic-games.example and our forums!"
                    ' Removes the setup controls from the form rather than hiding them, so none of
                    ' them can be used while the worker runs.
                    GUI.Controls.Remove(GUI.lblInfo)
                    GUI.Controls.Remove(GUI.lblTarget)
                    GUI.Controls.Remove(GUI.lblSpeicher)
                    GUI.Controls.Remove(GUI.chkDesktop)
                    GUI.Controls.Remove(GUI.chkNGLIDE)
                    GUI.Controls.Remove(GUI.imgOrdner)
                    GUI.Controls.Remove(GUI.imgDisc)
                    GUI.Controls.Remove(GUI.btnCancel)
                    GUI.Controls.Remove(GUI.btnBrowse)
                    GUI.Controls.Remove(GUI.btnStart)
                    GUI.Controls.Remove(GUI.txtZiel)
                    GUI.Controls.Remove(GUI.cbxLanguage)
                    GUI.Controls.Remove(GUI.chkPatch)
                    GUI.BackgroundImage = My.Resources.Hintergrund_2
                    GUI.ProgressBar1.Visible = True
                    ' Refresh repaints the new background synchronously first; drawing the picture
                    ' before it would be painted over.
                    GUI.Refresh()
                    Zeichnen()
                    ' HasFinished must be False before the worker starts, because exiting or
                    ' cancelling checks it to decide whether to ask the user first.
                    GUI.HasFinished = False
                    GUI.Wizard.RunWorkerAsync()
                    '---> Installation
                Else
                    MsgBox("You selected an invalid installation directory which is probably system related.")
                End If
            Else
                MsgBox("The " & GUI.Spielname & " installation disc couldn't be found.")
            End If
        Else
            MsgBox("The target directory cannot be accessed.")
        End If
    End Sub

    ''' <summary>
    ''' Builds ShortcutFolder\Name.lnk through the late-bound "WScript.Shell" object. The function
    ''' returns True when it completes; any failure surfaces as an exception instead.
    ''' </summary>
    Public Function crtVerknuepfung(ByVal File$, ByVal ShortcutFolder$, ByVal Name$, ByVal WorkDirectory As String, ByVal Command As String)

        ' Create a shortcut
        Dim objShell = CreateObject("WScript.Shell")
        Dim objShortcut = objShell.CreateShortcut(ShortcutFolder & "\" & Name & ".lnk")

        objShortcut.TargetPath = File
        ' 1 opens the target in a normal window.
        objShortcut.WindowStyle = 1
        ' ",0" selects the first icon inside the target file.
        objShortcut.IconLocation = File & ",0"
        objShortcut.WorkingDirectory = WorkDirectory
        objShortcut.Arguments = Command
        objShortcut.Save()

        crtVerknuepfung = True

    End Function

End Module

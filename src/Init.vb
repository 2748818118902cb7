' Splash form that first sets its own and GUI's images, then branches on admin rights: with them,
' a background worker plays a sound and waits two seconds before GUI is shown; without them, it
' calls RestartElevated, tells the user and exits.
Imports System.Threading
Imports System.ComponentModel
Imports Microsoft.Win32

Public Class Init

    Private Sub Init_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.BackgroundImage = My.Resources.cover
        GUI.BackgroundImage = My.Resources.Hintergrund
        lblLoading.Image = My.Resources.Setup_gif1
        GUI.pbExit.BackgroundImage = My.Resources._exit
        GUI.cbxLanguage.SelectedIndex = 0

        ' GUI is shown only from the worker's completion, so it appears only when IsAdmin returns
        ' True.
        If Sicherheit.IsAdmin() = True Then
            Thread.RunWorkerAsync()
        Else
            Sicherheit.RestartElevated()
            MessageBox.Show(GUI.Version + " requires administrator privileges to run, sorry!", "Error")
            Application.Exit()
        End If

        GUI.ProgressBar1.Maximum = GUI.reqSpeicher

    End Sub

    Private Sub Thread_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Thread.DoWork

        My.Computer.Audio.Play(My.Resources.sndSplsh, AudioPlayMode.Background)
        ' Form members belong to the UI thread, so the worker reaches them through Invoke.
        Me.Invoke(Sub()
                      GUI.Refresh()
                      Me.DoubleBuffered = True
                  End Sub)

        System.Threading.Thread.Sleep(2000)

    End Sub

    Private Sub Thread_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Thread.RunWorkerCompleted

        GUI.Show()

    End Sub

    Private Sub styOpacitySrt_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles styOpacitySrt.Tick

        ' Fades the form in by 0.03 per tick, for example 0.96 becomes 0.99, and later ticks leave
        ' it unchanged.
        If Me.Opacity < 0.97 Then
            Me.Opacity = Me.Opacity + 0.03
        End If

    End Sub

End Class

' Stand-in for one call of the Visual Basic runtime under Mono: My.Computer.Audio.Play with the name
' of a file that isn't there fails there later, on the sound player's own thread, and ends the
' program. On Windows it throws at once, to the caller; this does the same and hands every other
' call on to the runtime.
Namespace My

    Partial Friend Class MyComputer

        Private ReadOnly m_Audio As New FileCheckingAudio()

        Public Shadows ReadOnly Property Audio As FileCheckingAudio
            Get
                Return m_Audio
            End Get
        End Property

    End Class

    Friend Class FileCheckingAudio
        Inherits Microsoft.VisualBasic.Devices.Audio

        Public Overloads Sub Play(ByVal location As String, ByVal playMode As AudioPlayMode)
            If Not IO.File.Exists(location) Then Throw New IO.FileNotFoundException("The sound file was not found.", location)
            MyBase.Play(location, playMode)
        End Sub

    End Class

End Namespace

Module Audio

    ''' <summary>
    ''' Whether the disc's AUTOPLAY.WAV has been started: Audio1_Tick stops the Audio1 timer once it
    ''' has played it.
    ''' </summary>
    Public ReadOnly Property Plays As Boolean
        Get
            Return Not GUI.Audio1.Enabled
        End Get
    End Property

End Module

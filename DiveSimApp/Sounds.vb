''' <summary>
''' The program's alarm sounds, played through Sounder on a thread of their own.
''' </summary>
Module Sounds

    ''' <summary>
    ''' A short tone, shipped beside the program.
    ''' </summary>
    Public Sub SoundCaution()
        Sounder.Sound.Play(IO.Path.Combine(Application.StartupPath, "caution.wav"))
    End Sub

End Module

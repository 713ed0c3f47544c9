''' <summary>
''' Plays one sound effect, then a short countdown with the voice Kate, as a shot would announce it.
''' </summary>
Module AudioExample
    Sub Main()
        Console.WriteLine("Sound effect: AirHorn")
        AudioELNOTIX.PlaySoundFX(21, "AirHorn")
        For secondsLeft As Integer = 3 To 0 Step -1
            Console.WriteLine("Kate: " & secondsLeft)
            AudioELNOTIX.PlayVoice(21, secondsLeft, "Kate")
        Next
        Console.WriteLine("Kate: recording has started")
        AudioELNOTIX.PlayVoice(21, -99, "Kate")
        Console.WriteLine("Done")
    End Sub
End Module

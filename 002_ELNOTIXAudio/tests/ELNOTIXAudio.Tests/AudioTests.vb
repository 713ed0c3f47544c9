''' <summary>
''' The sound device's stand-in (stubs/alsa) writes whatever is played to the file named by SOUND_OUT,
''' so a clip that reaches the player leaves that file behind and one that does not leaves none.
''' </summary>
Public Class AudioTests
    Private Shared ReadOnly SoundOut As String = If(Environment.GetEnvironmentVariable("SOUND_OUT"), "/tmp/sound-out.raw")

    Private Shared Function Played(play As Action) As Boolean
        File.Delete(SoundOut)
        play()
        Return File.Exists(SoundOut)
    End Function

    <Fact>
    Public Sub PlaySoundFX_PlaysKnownEffectsOnlyBehindTheSecretNumber()
        Assert.True(Played(Sub() AudioELNOTIX.PlaySoundFX(21, "Violin")))
        Assert.False(Played(Sub() AudioELNOTIX.PlaySoundFX(21, "violin")))
        Assert.False(Played(Sub() AudioELNOTIX.PlaySoundFX(20, "Violin")))
    End Sub

    <Fact>
    Public Sub PlayVoice_SpeaksCountdownAndStatusCuesOfKnownVoices()
        Assert.True(Played(Sub() AudioELNOTIX.PlayVoice(21, 30, "Rachel")))
        Assert.True(Played(Sub() AudioELNOTIX.PlayVoice(21, -99, "Peter")))
        Assert.False(Played(Sub() AudioELNOTIX.PlayVoice(21, 31, "Paul")))
        Assert.False(Played(Sub() AudioELNOTIX.PlayVoice(21, 5, "Nobody")))
        Assert.False(Played(Sub() AudioELNOTIX.PlayVoice(0, 5, "Kate")))
    End Sub
End Class

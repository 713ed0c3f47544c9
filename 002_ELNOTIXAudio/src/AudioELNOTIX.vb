''' <summary>
''' Shared announcer with no instance state. Every public call is a no-op unless its first argument
''' is 21, and unknown names or values fail silently without an exception.
''' </summary>
Public Class AudioELNOTIX

    ''' <summary>
    ''' These status codes travel in the same SecondsLeft argument as the countdown. They are all
    ''' zero or below, so none can clash with the spoken seconds 1 to 30. Any new code must also
    ''' stay outside 1 to 30 and differ from the values already used.
    ''' </summary>
    Private Const cstSampleRecording As Integer = -4            'Sample Rec Started
    ''' <summary>
    ''' Select Case takes the first case whose value matches, and in every voice branch the status
    ''' cases come before the numbered ones. If a status code were ever given a value such as 5, the
    ''' status clip would play whenever 5 is passed, and the spoken five after it would never be
    ''' reached.
    ''' </summary>
    Private Const cstShotAbortedByUser As Integer = -3               'Shot Aborted By User
    ''' <summary>
    ''' The error code and the user-abort code each have their own clip in every voice. The method
    ''' does nothing with either value except pick that clip, so which announcement is heard depends
    ''' only on which code the caller passes.
    ''' </summary>
    Private Const cstWarningErrorOccurredShotAborted As Integer = -2 'Warning, Error Occurred, Shot Aborted
    ''' <summary>
    ''' A caller that keeps subtracting one after zero walks through the status codes in order. -1
    ''' plays the completion clip, -2 the error clip, -3 the user-abort clip and -4 the sample, and
    ''' only from -5 downward does the method stay quiet.
    ''' </summary>
    Private Const cstRecordingComplete As Integer = -1          'Rec Complete
    ''' <summary>
    ''' This code sits at -99, apart from the run -4 to 0, so the run can grow without touching it.
    ''' A caller must pass exactly -99 to get this announcement.
    ''' </summary>
    Private Const cstRecordingHasStarted As Integer = -99       'Rec Has Started
    ''' <summary>
    ''' Zero is also where a countdown ends. A caller passing the remaining seconds hears this
    ''' announcement when the count reaches zero, not a spoken "zero".
    ''' </summary>
    Private Const cstSendingShotCommand As Integer = 0          'SSC

#Region "SoundFX"
    'https://www.pacdv.com/sounds/sound_effects.html
    Public Shared Sub PlaySoundFX(ByVal SecretNumber As Integer, ByVal SFXName As String)
        ' Any value other than 21 returns at once with no sound and no error. Callers cannot tell
        ' a rejected call from a played one.
        If SecretNumber = 21 Then
            ' With the default Option Compare Binary, the names match case-sensitively, so "beep"
            ' plays nothing. A Nothing name compares equal to an empty string and falls to Case
            ' Else, so it raises no exception.
            Select Case SFXName
                ' Thirteen effect names are recognised, each mapped to one resource. Select Case
                ' checks them from the top and stops at the first equal string, and no name
                ' repeats, so the order of these cases does not change which clip plays.
                Case "AirHorn"
                    ' WaitToComplete holds the calling thread until the clip ends. If this runs on
                    ' the UI thread, the form stops responding for the length of the effect.
                    My.Computer.Audio.Play(My.Resources.Resources.SFX_AirHorn, AudioPlayMode.WaitToComplete)
                ' Like every effect here, this plays with WaitToComplete. A caller that plays two
                ' effects back to back hears them one after the other, because the second call
                ' starts only once the first has returned.
                Case "Alarm"
                    My.Computer.Audio.Play(My.Resources.Resources.SFX_Alarm, AudioPlayMode.WaitToComplete)
                ' Only the exact string Beep lands here. BellBeep is a separate case below, and a
                ' name with surrounding spaces matches neither one, since nothing trims the
                ' argument before the comparison.
                Case "Beep"
                    My.Computer.Audio.Play(My.Resources.Resources.SFX_Beep, AudioPlayMode.WaitToComplete)
                Case "BellBeep"
                    My.Computer.Audio.Play(My.Resources.Resources.SFX_BellBeep, AudioPlayMode.WaitToComplete)
                Case "BellGong"
                    My.Computer.Audio.Play(My.Resources.Resources.SFX_BellGong, AudioPlayMode.WaitToComplete)
                ' The two bell notes are told apart by their trailing digit. Any other digit, or a
                ' space inside the name, reaches Case Else and plays nothing.
                Case "BellNote1"
                    My.Computer.Audio.Play(My.Resources.Resources.SFX_BellNote1, AudioPlayMode.WaitToComplete)
                Case "BellNote2"
                    My.Computer.Audio.Play(My.Resources.Resources.SFX_BellNote2, AudioPlayMode.WaitToComplete)
                Case "CarHorn"
                    My.Computer.Audio.Play(My.Resources.Resources.SFX_CarHorn, AudioPlayMode.WaitToComplete)
                ' Each case passes its own resource straight to My.Computer.Audio.Play, with no
                ' variable or lookup table in between. Adding an effect therefore touches only
                ' this Select Case and the resources.
                Case "Guitar"
                    My.Computer.Audio.Play(My.Resources.Resources.SFX_Guitar, AudioPlayMode.WaitToComplete)
                Case "Klaxon"
                    My.Computer.Audio.Play(My.Resources.Resources.SFX_Klaxon, AudioPlayMode.WaitToComplete)
                Case "ShipHorn"
                    My.Computer.Audio.Play(My.Resources.Resources.SFX_ShipHorn, AudioPlayMode.WaitToComplete)
                Case "TruckHorn"
                    My.Computer.Audio.Play(My.Resources.Resources.SFX_TruckHorn, AudioPlayMode.WaitToComplete)
                Case "Violin"
                    ' This is the last recognised name. After any match, control leaves the Select
                    ' Case and the method returns with nothing else done, so PlaySoundFX plays at
                    ' most one clip per call.
                    My.Computer.Audio.Play(My.Resources.Resources.SFX_Violin, AudioPlayMode.WaitToComplete)
                ' An unlisted effect name plays nothing. Adding an effect needs a new case here
                ' and a matching resource.
                Case Else
            End Select
        End If
    End Sub
#End Region

#Region "Voice"
    ''' <summary>
    ''' SecondsLeft is either a count from 1 to 30, which speaks that number, or one of the status
    ''' codes above. Any other value plays nothing, so the caller gets no feedback that a value was
    ''' out of range.
    ''' </summary>
    Public Shared Sub PlayVoice(ByVal SecretNumber As Integer, ByVal SecondsLeft As Integer, ByVal VoiceName As String)
        ' Same gate as PlaySoundFX: only 21 lets any voice clip play.
        If SecretNumber = 21 Then
            ' Four voices are recognised. The name is matched the same way as effect names, so
            ' case and spelling must be exact.
            Select Case VoiceName
                ' Each voice branch is a nested Select Case over SecondsLeft, so a call resolves
                ' in two steps. The voice name picks the branch, then the number picks one clip
                ' inside it, and at most one clip plays per call.
                Case "Kate"
                    ' Each voice has the same list of cases. A new clip or status code has to be
                    ' added under all four voices, or that voice silently skips it.
                    Select Case SecondsLeft
                        ' No fields are read or written here, and the method keeps no record of
                        ' earlier calls. Calling with the same value twice speaks the same clip
                        ' twice, and the countdown itself is driven entirely by the caller.
                        Case cstSampleRecording
                            ' The sample alone uses Background, so this call returns while the
                            ' clip is still playing. Every other clip here blocks the caller until
                            ' it finishes.
                            My.Computer.Audio.Play(My.Resources.Resources.Kate_Sample_Speed2, AudioPlayMode.Background)
                        ' A caller counting down from 3 calls with 3, 2 and 1 and hears the
                        ' numbered clips. It then calls with 0 and lands here instead of on a
                        ' number, so the sequence ends on this clip.
                        Case cstSendingShotCommand
                            My.Computer.Audio.Play(My.Resources.Resources.Kate_SSC, AudioPlayMode.WaitToComplete)
                        ' The match is exact. Values close to this code, such as -98 or -100, fall
                        ' through to Case Else and stay silent.
                        Case cstRecordingHasStarted
                            My.Computer.Audio.Play(My.Resources.Resources.Kate_RHS, AudioPlayMode.WaitToComplete)
                        ' Passing -1 after a countdown reaches this clip rather than silence. A
                        ' caller whose count overshoots zero by one step therefore hears the
                        ' completion announcement, whether or not a recording took place.
                        Case cstRecordingComplete
                            My.Computer.Audio.Play(My.Resources.Resources.Kate_RC, AudioPlayMode.WaitToComplete)
                        ' Like every status clip except the sample, this one blocks. A caller that
                        ' announces an error and then goes on with its shutdown does so only after
                        ' the clip has finished.
                        Case cstWarningErrorOccurredShotAborted
                            My.Computer.Audio.Play(My.Resources.Resources.Kate_WEOSA, AudioPlayMode.WaitToComplete)
                        ' The user-abort clip is chosen by the value -3 alone, and the method does
                        ' not check whether anything was actually running before it plays.
                        Case cstShotAbortedByUser
                            My.Computer.Audio.Play(My.Resources.Resources.Kate_SABU, AudioPlayMode.WaitToComplete)
                        ' The spoken countdown covers only 30 down to 1. A count that starts
                        ' higher stays silent until it falls to 30; for example, starting at 45
                        ' gives 15 silent seconds.
                        Case 30
                            ' Each number from 30 down to 1 maps to the resource carrying the same
                            ' count in its name. Every one of these clips blocks, so a caller that
                            ' ticks once per second on one thread starts its next tick late by
                            ' however much a clip runs past the second.
                            My.Computer.Audio.Play(My.Resources.Resources.Kate_T30, AudioPlayMode.WaitToComplete)
                        Case 29
                            My.Computer.Audio.Play(My.Resources.Resources.Kate_T29, AudioPlayMode.WaitToComplete)
                        Case 28
                            My.Computer.Audio.Play(My.Resources.Resources.Kate_T28, AudioPlayMode.WaitToComplete)
                        Case 27
                            My.Computer.Audio.Play(My.Resources.Resources.Kate_T27, AudioPlayMode.WaitToComplete)
                        Case 26
                            My.Computer.Audio.Play(My.Resources.Resources.Kate_T26, AudioPlayMode.WaitToComplete)
                        Case 25
                            My.Computer.Audio.Play(My.Resources.Resources.Kate_T25, AudioPlayMode.WaitToComplete)
                        Case 24
                            My.Computer.Audio.Play(My.Resources.Resources.Kate_T24, AudioPlayMode.WaitToComplete)
                        Case 23
                            My.Computer.Audio.Play(My.Resources.Resources.Kate_T23, AudioPlayMode.WaitToComplete)
                        Case 22
                            My.Computer.Audio.Play(My.Resources.Resources.Kate_T22, AudioPlayMode.WaitToComplete)
                        ' This case compares SecondsLeft, not SecretNumber. Passing 21 as the
                        ' count simply speaks that number and has no link to the gate check above.
                        Case 21
                            My.Computer.Audio.Play(My.Resources.Resources.Kate_T21, AudioPlayMode.WaitToComplete)
                        Case 20
                            My.Computer.Audio.Play(My.Resources.Resources.Kate_T20, AudioPlayMode.WaitToComplete)
                        Case 19
                            My.Computer.Audio.Play(My.Resources.Resources.Kate_T19, AudioPlayMode.WaitToComplete)
                        Case 18
                            My.Computer.Audio.Play(My.Resources.Resources.Kate_T18, AudioPlayMode.WaitToComplete)
                        Case 17
                            My.Computer.Audio.Play(My.Resources.Resources.Kate_T17, AudioPlayMode.WaitToComplete)
                        Case 16
                            My.Computer.Audio.Play(My.Resources.Resources.Kate_T16, AudioPlayMode.WaitToComplete)
                        Case 15
                            My.Computer.Audio.Play(My.Resources.Resources.Kate_T15, AudioPlayMode.WaitToComplete)
                        Case 14
                            My.Computer.Audio.Play(My.Resources.Resources.Kate_T14, AudioPlayMode.WaitToComplete)
                        Case 13
                            My.Computer.Audio.Play(My.Resources.Resources.Kate_T13, AudioPlayMode.WaitToComplete)
                        Case 12
                            My.Computer.Audio.Play(My.Resources.Resources.Kate_T12, AudioPlayMode.WaitToComplete)
                        Case 11
                            My.Computer.Audio.Play(My.Resources.Resources.Kate_T11, AudioPlayMode.WaitToComplete)
                        Case 10
                            My.Computer.Audio.Play(My.Resources.Resources.Kate_T10, AudioPlayMode.WaitToComplete)
                        Case 9
                            ' From 9 down to 1 the resource names carry a leading zero, T09 to
                            ' T01, while the Case values do not. A single-digit clip added by hand
                            ' matches its neighbours only if it keeps the two-digit pattern.
                            My.Computer.Audio.Play(My.Resources.Resources.Kate_T09, AudioPlayMode.WaitToComplete)
                        Case 8
                            My.Computer.Audio.Play(My.Resources.Resources.Kate_T08, AudioPlayMode.WaitToComplete)
                        Case 7
                            My.Computer.Audio.Play(My.Resources.Resources.Kate_T07, AudioPlayMode.WaitToComplete)
                        Case 6
                            My.Computer.Audio.Play(My.Resources.Resources.Kate_T06, AudioPlayMode.WaitToComplete)
                        Case 5
                            My.Computer.Audio.Play(My.Resources.Resources.Kate_T05, AudioPlayMode.WaitToComplete)
                        Case 4
                            My.Computer.Audio.Play(My.Resources.Resources.Kate_T04, AudioPlayMode.WaitToComplete)
                        Case 3
                            My.Computer.Audio.Play(My.Resources.Resources.Kate_T03, AudioPlayMode.WaitToComplete)
                        Case 2
                            My.Computer.Audio.Play(My.Resources.Resources.Kate_T02, AudioPlayMode.WaitToComplete)
                        Case 1
                            ' This is the last spoken number. The next step of a countdown, 0, is
                            ' handled by the status case near the top of this branch rather than
                            ' by a numbered clip.
                            My.Computer.Audio.Play(My.Resources.Resources.Kate_T01, AudioPlayMode.WaitToComplete)
                        ' Counts above 30, and negative values that are not status codes, end here
                        ' and play nothing.
                        Case Else

                    End Select
                ' This branch mirrors the first voice case for case. Only the resource prefix and
                ' the sample's speed differ, so a behaviour change made in one branch has to be
                ' copied here by hand.
                Case "Paul"
                    Select Case SecondsLeft
                        Case cstSampleRecording
                            ' The Paul sample is the Speed1 resource, while the other three voices
                            ' use Speed2 for their sample. Replacing a sample resource means
                            ' checking each voice's name separately.
                            My.Computer.Audio.Play(My.Resources.Resources.Paul_Sample_Speed1, AudioPlayMode.Background)
                        Case cstSendingShotCommand
                            My.Computer.Audio.Play(My.Resources.Resources.Paul_SSC, AudioPlayMode.WaitToComplete)
                        ' Extreme values such as Integer.MinValue or Integer.MaxValue need no
                        ' special handling. There is no arithmetic on SecondsLeft, so they match
                        ' no case and fall to Case Else without an overflow.
                        Case cstRecordingHasStarted
                            My.Computer.Audio.Play(My.Resources.Resources.Paul_RHS, AudioPlayMode.WaitToComplete)
                        Case cstRecordingComplete
                            My.Computer.Audio.Play(My.Resources.Resources.Paul_RC, AudioPlayMode.WaitToComplete)
                        Case cstWarningErrorOccurredShotAborted
                            My.Computer.Audio.Play(My.Resources.Resources.Paul_WEOSA, AudioPlayMode.WaitToComplete)
                        Case cstShotAbortedByUser
                            My.Computer.Audio.Play(My.Resources.Resources.Paul_SABU, AudioPlayMode.WaitToComplete)
                        ' As in the other branches, the numbered cases run from 30 down to 1
                        ' without a range case such as Case 1 To 30. Every count needs its own
                        ' line and its own resource.
                        Case 30
                            My.Computer.Audio.Play(My.Resources.Resources.Paul_T30, AudioPlayMode.WaitToComplete)
                        Case 29
                            My.Computer.Audio.Play(My.Resources.Resources.Paul_T29, AudioPlayMode.WaitToComplete)
                        Case 28
                            My.Computer.Audio.Play(My.Resources.Resources.Paul_T28, AudioPlayMode.WaitToComplete)
                        Case 27
                            My.Computer.Audio.Play(My.Resources.Resources.Paul_T27, AudioPlayMode.WaitToComplete)
                        Case 26
                            My.Computer.Audio.Play(My.Resources.Resources.Paul_T26, AudioPlayMode.WaitToComplete)
                        Case 25
                            My.Computer.Audio.Play(My.Resources.Resources.Paul_T25, AudioPlayMode.WaitToComplete)
                        Case 24
                            My.Computer.Audio.Play(My.Resources.Resources.Paul_T24, AudioPlayMode.WaitToComplete)
                        Case 23
                            My.Computer.Audio.Play(My.Resources.Resources.Paul_T23, AudioPlayMode.WaitToComplete)
                        Case 22
                            My.Computer.Audio.Play(My.Resources.Resources.Paul_T22, AudioPlayMode.WaitToComplete)
                        Case 21
                            My.Computer.Audio.Play(My.Resources.Resources.Paul_T21, AudioPlayMode.WaitToComplete)
                        Case 20
                            My.Computer.Audio.Play(My.Resources.Resources.Paul_T20, AudioPlayMode.WaitToComplete)
                        Case 19
                            My.Computer.Audio.Play(My.Resources.Resources.Paul_T19, AudioPlayMode.WaitToComplete)
                        Case 18
                            My.Computer.Audio.Play(My.Resources.Resources.Paul_T18, AudioPlayMode.WaitToComplete)
                        Case 17
                            My.Computer.Audio.Play(My.Resources.Resources.Paul_T17, AudioPlayMode.WaitToComplete)
                        Case 16
                            My.Computer.Audio.Play(My.Resources.Resources.Paul_T16, AudioPlayMode.WaitToComplete)
                        ' The halfway point of the count, like every other number, is a separate
                        ' resource with no shared clip. Changing one voice's recording of a number
                        ' does not affect the others.
                        Case 15
                            My.Computer.Audio.Play(My.Resources.Resources.Paul_T15, AudioPlayMode.WaitToComplete)
                        Case 14
                            My.Computer.Audio.Play(My.Resources.Resources.Paul_T14, AudioPlayMode.WaitToComplete)
                        Case 13
                            My.Computer.Audio.Play(My.Resources.Resources.Paul_T13, AudioPlayMode.WaitToComplete)
                        Case 12
                            My.Computer.Audio.Play(My.Resources.Resources.Paul_T12, AudioPlayMode.WaitToComplete)
                        Case 11
                            My.Computer.Audio.Play(My.Resources.Resources.Paul_T11, AudioPlayMode.WaitToComplete)
                        Case 10
                            My.Computer.Audio.Play(My.Resources.Resources.Paul_T10, AudioPlayMode.WaitToComplete)
                        Case 9
                            My.Computer.Audio.Play(My.Resources.Resources.Paul_T09, AudioPlayMode.WaitToComplete)
                        Case 8
                            My.Computer.Audio.Play(My.Resources.Resources.Paul_T08, AudioPlayMode.WaitToComplete)
                        Case 7
                            My.Computer.Audio.Play(My.Resources.Resources.Paul_T07, AudioPlayMode.WaitToComplete)
                        Case 6
                            My.Computer.Audio.Play(My.Resources.Resources.Paul_T06, AudioPlayMode.WaitToComplete)
                        Case 5
                            My.Computer.Audio.Play(My.Resources.Resources.Paul_T05, AudioPlayMode.WaitToComplete)
                        Case 4
                            My.Computer.Audio.Play(My.Resources.Resources.Paul_T04, AudioPlayMode.WaitToComplete)
                        Case 3
                            My.Computer.Audio.Play(My.Resources.Resources.Paul_T03, AudioPlayMode.WaitToComplete)
                        Case 2
                            My.Computer.Audio.Play(My.Resources.Resources.Paul_T02, AudioPlayMode.WaitToComplete)
                        Case 1
                            ' A call with 1 returns only after this clip finishes. The caller's
                            ' following call with 0 then gives the status clip for zero.
                            My.Computer.Audio.Play(My.Resources.Resources.Paul_T01, AudioPlayMode.WaitToComplete)
                        ' Same silent fallthrough as the other voices for out-of-range counts.
                        Case Else

                    End Select
                ' Third voice branch. Its sample uses a Speed2 resource in Background mode, so, as
                ' with the other voices, its call returns at once while the sample keeps playing.
                Case "Rachel"
                    Select Case SecondsLeft
                        Case cstSampleRecording
                            ' This call returns before the sample ends. Nothing in this method
                            ' waits for the sample or stops it before a later call plays another
                            ' clip.
                            My.Computer.Audio.Play(My.Resources.Resources.Rachel_Sample_Speed2, AudioPlayMode.Background)
                        Case cstSendingShotCommand
                            My.Computer.Audio.Play(My.Resources.Resources.Rachel_SSC, AudioPlayMode.WaitToComplete)
                        Case cstRecordingHasStarted
                            My.Computer.Audio.Play(My.Resources.Resources.Rachel_RHS, AudioPlayMode.WaitToComplete)
                        Case cstRecordingComplete
                            My.Computer.Audio.Play(My.Resources.Resources.Rachel_RC, AudioPlayMode.WaitToComplete)
                        Case cstWarningErrorOccurredShotAborted
                            My.Computer.Audio.Play(My.Resources.Resources.Rachel_WEOSA, AudioPlayMode.WaitToComplete)
                        Case cstShotAbortedByUser
                            My.Computer.Audio.Play(My.Resources.Resources.Rachel_SABU, AudioPlayMode.WaitToComplete)
                        ' Thirty numbered cases plus six status cases make thirty-six clips per
                        ' voice, and one hundred forty-four across the four branches. Each is a
                        ' separate resource reference that has to exist for every voice.
                        Case 30
                            My.Computer.Audio.Play(My.Resources.Resources.Rachel_T30, AudioPlayMode.WaitToComplete)
                        Case 29
                            My.Computer.Audio.Play(My.Resources.Resources.Rachel_T29, AudioPlayMode.WaitToComplete)
                        Case 28
                            My.Computer.Audio.Play(My.Resources.Resources.Rachel_T28, AudioPlayMode.WaitToComplete)
                        Case 27
                            My.Computer.Audio.Play(My.Resources.Resources.Rachel_T27, AudioPlayMode.WaitToComplete)
                        Case 26
                            My.Computer.Audio.Play(My.Resources.Resources.Rachel_T26, AudioPlayMode.WaitToComplete)
                        Case 25
                            My.Computer.Audio.Play(My.Resources.Resources.Rachel_T25, AudioPlayMode.WaitToComplete)
                        Case 24
                            My.Computer.Audio.Play(My.Resources.Resources.Rachel_T24, AudioPlayMode.WaitToComplete)
                        Case 23
                            My.Computer.Audio.Play(My.Resources.Resources.Rachel_T23, AudioPlayMode.WaitToComplete)
                        Case 22
                            My.Computer.Audio.Play(My.Resources.Resources.Rachel_T22, AudioPlayMode.WaitToComplete)
                        Case 21
                            My.Computer.Audio.Play(My.Resources.Resources.Rachel_T21, AudioPlayMode.WaitToComplete)
                        Case 20
                            My.Computer.Audio.Play(My.Resources.Resources.Rachel_T20, AudioPlayMode.WaitToComplete)
                        Case 19
                            My.Computer.Audio.Play(My.Resources.Resources.Rachel_T19, AudioPlayMode.WaitToComplete)
                        Case 18
                            My.Computer.Audio.Play(My.Resources.Resources.Rachel_T18, AudioPlayMode.WaitToComplete)
                        Case 17
                            My.Computer.Audio.Play(My.Resources.Resources.Rachel_T17, AudioPlayMode.WaitToComplete)
                        Case 16
                            My.Computer.Audio.Play(My.Resources.Resources.Rachel_T16, AudioPlayMode.WaitToComplete)
                        ' The counts between 30 and 1 carry no special meaning here. The same
                        ' single lookup runs for each one, whatever value the caller's countdown
                        ' happens to be at.
                        Case 15
                            My.Computer.Audio.Play(My.Resources.Resources.Rachel_T15, AudioPlayMode.WaitToComplete)
                        Case 14
                            My.Computer.Audio.Play(My.Resources.Resources.Rachel_T14, AudioPlayMode.WaitToComplete)
                        Case 13
                            My.Computer.Audio.Play(My.Resources.Resources.Rachel_T13, AudioPlayMode.WaitToComplete)
                        Case 12
                            My.Computer.Audio.Play(My.Resources.Resources.Rachel_T12, AudioPlayMode.WaitToComplete)
                        Case 11
                            My.Computer.Audio.Play(My.Resources.Resources.Rachel_T11, AudioPlayMode.WaitToComplete)
                        Case 10
                            My.Computer.Audio.Play(My.Resources.Resources.Rachel_T10, AudioPlayMode.WaitToComplete)
                        Case 9
                            My.Computer.Audio.Play(My.Resources.Resources.Rachel_T09, AudioPlayMode.WaitToComplete)
                        Case 8
                            My.Computer.Audio.Play(My.Resources.Resources.Rachel_T08, AudioPlayMode.WaitToComplete)
                        Case 7
                            My.Computer.Audio.Play(My.Resources.Resources.Rachel_T07, AudioPlayMode.WaitToComplete)
                        Case 6
                            My.Computer.Audio.Play(My.Resources.Resources.Rachel_T06, AudioPlayMode.WaitToComplete)
                        Case 5
                            My.Computer.Audio.Play(My.Resources.Resources.Rachel_T05, AudioPlayMode.WaitToComplete)
                        Case 4
                            My.Computer.Audio.Play(My.Resources.Resources.Rachel_T04, AudioPlayMode.WaitToComplete)
                        Case 3
                            My.Computer.Audio.Play(My.Resources.Resources.Rachel_T03, AudioPlayMode.WaitToComplete)
                        Case 2
                            My.Computer.Audio.Play(My.Resources.Resources.Rachel_T02, AudioPlayMode.WaitToComplete)
                        Case 1
                            ' As for the other voices, 1 is the lowest spoken count. Below it,
                            ' only the status codes have clips.
                            My.Computer.Audio.Play(My.Resources.Resources.Rachel_T01, AudioPlayMode.WaitToComplete)
                        ' Same silent fallthrough as the other voices for out-of-range counts.
                        Case Else

                    End Select
                ' Fourth and last voice branch. A name that differs only in letter case does not
                ' reach it and plays nothing, because the comparison is exact.
                Case "Peter"
                    Select Case SecondsLeft
                        Case cstSampleRecording
                            ' As with the other samples, this plays in Background. The sample is
                            ' the only status code whose call returns without waiting for the
                            ' clip.
                            My.Computer.Audio.Play(My.Resources.Resources.Peter_Sample_Speed2, AudioPlayMode.Background)
                        Case cstSendingShotCommand
                            My.Computer.Audio.Play(My.Resources.Resources.Peter_SSC, AudioPlayMode.WaitToComplete)
                        Case cstRecordingHasStarted
                            My.Computer.Audio.Play(My.Resources.Resources.Peter_RHS, AudioPlayMode.WaitToComplete)
                        Case cstRecordingComplete
                            My.Computer.Audio.Play(My.Resources.Resources.Peter_RC, AudioPlayMode.WaitToComplete)
                        Case cstWarningErrorOccurredShotAborted
                            My.Computer.Audio.Play(My.Resources.Resources.Peter_WEOSA, AudioPlayMode.WaitToComplete)
                        Case cstShotAbortedByUser
                            My.Computer.Audio.Play(My.Resources.Resources.Peter_SABU, AudioPlayMode.WaitToComplete)
                        ' The numbered cases for this voice start at 30, like the rest. A
                        ' countdown that begins above 30 is silent for this voice too until it
                        ' reaches this case.
                        Case 30
                            My.Computer.Audio.Play(My.Resources.Resources.Peter_T30, AudioPlayMode.WaitToComplete)
                        Case 29
                            My.Computer.Audio.Play(My.Resources.Resources.Peter_T29, AudioPlayMode.WaitToComplete)
                        Case 28
                            My.Computer.Audio.Play(My.Resources.Resources.Peter_T28, AudioPlayMode.WaitToComplete)
                        Case 27
                            My.Computer.Audio.Play(My.Resources.Resources.Peter_T27, AudioPlayMode.WaitToComplete)
                        Case 26
                            My.Computer.Audio.Play(My.Resources.Resources.Peter_T26, AudioPlayMode.WaitToComplete)
                        Case 25
                            My.Computer.Audio.Play(My.Resources.Resources.Peter_T25, AudioPlayMode.WaitToComplete)
                        Case 24
                            My.Computer.Audio.Play(My.Resources.Resources.Peter_T24, AudioPlayMode.WaitToComplete)
                        Case 23
                            My.Computer.Audio.Play(My.Resources.Resources.Peter_T23, AudioPlayMode.WaitToComplete)
                        Case 22
                            My.Computer.Audio.Play(My.Resources.Resources.Peter_T22, AudioPlayMode.WaitToComplete)
                        Case 21
                            My.Computer.Audio.Play(My.Resources.Resources.Peter_T21, AudioPlayMode.WaitToComplete)
                        Case 20
                            My.Computer.Audio.Play(My.Resources.Resources.Peter_T20, AudioPlayMode.WaitToComplete)
                        Case 19
                            My.Computer.Audio.Play(My.Resources.Resources.Peter_T19, AudioPlayMode.WaitToComplete)
                        Case 18
                            My.Computer.Audio.Play(My.Resources.Resources.Peter_T18, AudioPlayMode.WaitToComplete)
                        Case 17
                            My.Computer.Audio.Play(My.Resources.Resources.Peter_T17, AudioPlayMode.WaitToComplete)
                        Case 16
                            My.Computer.Audio.Play(My.Resources.Resources.Peter_T16, AudioPlayMode.WaitToComplete)
                        Case 15
                            My.Computer.Audio.Play(My.Resources.Resources.Peter_T15, AudioPlayMode.WaitToComplete)
                        Case 14
                            My.Computer.Audio.Play(My.Resources.Resources.Peter_T14, AudioPlayMode.WaitToComplete)
                        Case 13
                            My.Computer.Audio.Play(My.Resources.Resources.Peter_T13, AudioPlayMode.WaitToComplete)
                        Case 12
                            My.Computer.Audio.Play(My.Resources.Resources.Peter_T12, AudioPlayMode.WaitToComplete)
                        Case 11
                            My.Computer.Audio.Play(My.Resources.Resources.Peter_T11, AudioPlayMode.WaitToComplete)
                        Case 10
                            My.Computer.Audio.Play(My.Resources.Resources.Peter_T10, AudioPlayMode.WaitToComplete)
                        Case 9
                            My.Computer.Audio.Play(My.Resources.Resources.Peter_T09, AudioPlayMode.WaitToComplete)
                        Case 8
                            My.Computer.Audio.Play(My.Resources.Resources.Peter_T08, AudioPlayMode.WaitToComplete)
                        Case 7
                            My.Computer.Audio.Play(My.Resources.Resources.Peter_T07, AudioPlayMode.WaitToComplete)
                        Case 6
                            My.Computer.Audio.Play(My.Resources.Resources.Peter_T06, AudioPlayMode.WaitToComplete)
                        Case 5
                            My.Computer.Audio.Play(My.Resources.Resources.Peter_T05, AudioPlayMode.WaitToComplete)
                        Case 4
                            My.Computer.Audio.Play(My.Resources.Resources.Peter_T04, AudioPlayMode.WaitToComplete)
                        Case 3
                            My.Computer.Audio.Play(My.Resources.Resources.Peter_T03, AudioPlayMode.WaitToComplete)
                        Case 2
                            My.Computer.Audio.Play(My.Resources.Resources.Peter_T02, AudioPlayMode.WaitToComplete)
                        Case 1
                            ' This is the final numbered clip of the last branch. After any match
                            ' in either Select Case, control leaves both blocks and the method
                            ' returns with no further work.
                            My.Computer.Audio.Play(My.Resources.Resources.Peter_T01, AudioPlayMode.WaitToComplete)
                        ' Same silent fallthrough as the other voices for out-of-range counts.
                        Case Else

                    End Select
                ' An unrecognised voice name, including Nothing, plays nothing for any
                ' SecondsLeft. The caller must pass one of the four names above.
                Case Else
            End Select
        End If
    End Sub
#End Region

End Class

Imports System.Media

''' <summary>
''' Plays the program's sounds: the effect waves built into the exe and wave files from disk. A
''' missing or unreadable wave is passed over, like the program's other file errors.
''' </summary>
Public Class Sound

    ''' <summary>
    ''' Plays a built-in effect on a thread of the player's own, and only while the application's
    ''' sound effects are on.
    ''' </summary>
    Public Shared Sub PlayWaveResource(ByVal name As String)
        If ApplicationSettings.PlayAPPSounds <> Allow.Yes Then Exit Sub
        Try
            Dim player As New SoundPlayer(GetType(Sound).Assembly.GetManifestResourceStream(name))
            player.Play()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns only when the wave has played, so a caller may keep its control disabled meanwhile.
    ''' </summary>
    Public Shared Sub PlayWaveFile(ByVal path As String)
        Try
            Dim player As New SoundPlayer(path)
            player.PlaySync()
        Catch ex As Exception
        End Try
    End Sub

    Public Shared Sub PlayReminderSound()
        PlayWaveFile(ApplicationSettings.ReminderBgSoundFile)
    End Sub

End Class

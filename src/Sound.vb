' Plays a WAV file without waiting.
Public Class Sound
    Private player As System.Media.SoundPlayer

    Public Sub Play(ByVal datei As String)
        player = New System.Media.SoundPlayer(datei)
        player.Play()
    End Sub

    Public Sub stopx()
        player.Stop()
    End Sub
End Class

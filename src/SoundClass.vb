'効果音（.wav）の再生
Public Class SoundClass

    Public Sub PlaySoundFile(ByVal sFileName As String)
        Dim player As New System.Media.SoundPlayer(sFileName)
        ' Play returns at once, and the sound plays on another thread.
        player.Play()
    End Sub

End Class

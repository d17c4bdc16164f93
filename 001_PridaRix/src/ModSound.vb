''' <summary>
''' Plays the program's sound files.
''' </summary>
Module ModSound

    Public Class SoundClass

        Public Sub PlaySoundFile(ByVal FileName As String)
            Dim player As New System.Media.SoundPlayer(FileName)
            player.Play()
        End Sub

    End Class

End Module

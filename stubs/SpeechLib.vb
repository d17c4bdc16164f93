' Stand-in for the Windows speech API (SAPI, SpeechLib): SpVoice hands the text on to
' Debian's espeak-ng. Only the members that the program calls.
Namespace Global.SpeechLib

    Public Enum SpeechVoiceSpeakFlags
        SVSFDefault = 0
        SVSFlagsAsync = 1
    End Enum

    Public Class SpVoice

        Private mSpeaking As Process

        Public Function Speak(ByVal Text As String, Optional ByVal Flags As SpeechVoiceSpeakFlags = SpeechVoiceSpeakFlags.SVSFDefault) As Integer
            Dim start As New ProcessStartInfo("espeak-ng") With {.UseShellExecute = False, .RedirectStandardInput = True}
            mSpeaking = Process.Start(start)
            mSpeaking.StandardInput.WriteLine(Text)
            mSpeaking.StandardInput.Close()
            If (Flags And SpeechVoiceSpeakFlags.SVSFlagsAsync) = 0 Then mSpeaking.WaitForExit()
            Return 1
        End Function

        Public Function WaitUntilDone(ByVal msTimeout As Integer) As Boolean
            Return mSpeaking Is Nothing OrElse mSpeaking.WaitForExit(msTimeout)
        End Function

    End Class

End Namespace

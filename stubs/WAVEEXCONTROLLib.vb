' Stand-in for the WaveEx audio ActiveX control (WAVEEXCONTROLLib.WaveExCtrl): a plain class
' with only the members the code calls; ConvertFile copies the wave file as it is.
Namespace Global.WAVEEXCONTROLLib

    Public Class WaveExCtrl
        Public ReadOnly Property RecordFormat As New WaveFormat()
        Public Property AboutLicenseKey As String

        Public Sub ConvertFile(ByVal sourceFile As String, ByVal targetFile As String)
            IO.File.Copy(sourceFile, targetFile, True)
        End Sub
    End Class

    Public Class WaveFormat
        Public Property FormatIndex As Integer
    End Class

End Namespace

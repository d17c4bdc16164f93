''' <summary>
''' The members of AppUtilities that the preferences store uses.
''' </summary>
Partial Module AppUtilities

    ''' <summary>
    ''' Set to keep SavePreferences from writing the preferences file.
    ''' </summary>
    Public gb_NoPreferenceSave As Boolean

    ''' <summary>
    ''' True once the file exists and can be opened for reading and writing; tries every
    ''' intervalMilliseconds until timeoutMilliseconds have passed.
    ''' </summary>
    Public Function WaitForFileAccess(ByVal filePath As String, ByVal timeoutMilliseconds As Integer, ByVal intervalMilliseconds As Integer) As Boolean
        Dim giveUpAt As Date = Now.AddMilliseconds(timeoutMilliseconds)
        If Not IO.File.Exists(filePath) Then Return False
        Do
            Try
                Using stream As New IO.FileStream(filePath, IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.None)
                    Return True
                End Using
            Catch ex As IO.IOException
                If Now >= giveUpAt Then Return False
                Threading.Thread.Sleep(intervalMilliseconds)
            End Try
        Loop
    End Function

    ''' <summary>
    ''' Gives the preferences file its place in the user's application data folder when none is set.
    ''' </summary>
    Public Sub SetupSettingsPaths()
        If gPreferencesPathandFileName = "" Then
            gPreferencesPathandFileName = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\PridaRix\PridaRix.dat"
        End If
    End Sub

End Module

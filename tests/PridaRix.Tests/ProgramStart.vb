''' <summary>
''' Helpers that set the program up as its start does, in a folder of the test's own: the
''' preferences under a fresh configuration folder and the database built from the shipped schema.
''' </summary>
Public Module ProgramStart

    Private mFolder As String

    ''' <summary>
    ''' A new folder with the program's database in it; preferences and the event log go there too.
    ''' </summary>
    Public Function NewProgramFolder() As String
        mFolder = IO.Path.Combine(IO.Path.GetTempPath(), "PridaRixTest" & Guid.NewGuid().ToString("N").Substring(0, 8)) & "/"
        IO.Directory.CreateDirectory(mFolder)
        Dim schema As String = IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PridaRix.sql"))
        Using database As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & mFolder & "PridaRix.mdb")
            database.Open()
            Using create As New Mono.Data.Sqlite.SqliteCommand(schema, database)
                create.ExecuteNonQuery()
            End Using
        End Using
        IO.File.Copy(mFolder & "PridaRix.mdb", mFolder & "empty.mdb")
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", mFolder & "config")
        Environment.CurrentDirectory = mFolder
        gDatabasePathName = mFolder
        ' The preferences of an earlier test stay in the process-wide cache: start from the new file.
        gPreferencesPathandFileName = mFolder & "config\PridaRix\PridaRix.dat"
        FetchPreferences("")
        gDatabasePathAndFileName = mFolder & gDatabaseFileName
        Return mFolder
    End Function

    ''' <summary>
    ''' Runs one of frmMaster's own private start-up steps.
    ''' </summary>
    Public Sub RunStartStep(ByVal StepName As String)
        GetType(frmMaster).GetMethod(StepName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing, Nothing)
    End Sub

End Module

' Upgrades the application's Access database. RunUpdateSequence gets a version string from
' GetColumnType and matches it: one branch asks the user to remove old programs, one asks to
' confirm opening an older database, and the rest run a chain of steps that starts with
' ConfirmAndBackup. Module-level fields (DatabasePath, ConnectionPrefix, BackupNamePrefix and the
' Has…Data flags) feed every step. ConfirmAndBackup has to run first because it starts UpdateTimer
' and sets IsBackupMade, and RunUpdateSequence checks that flag at the end to stop timing and
' close the conversion form. Cancelling a dialog or a failed key deletion ends the whole process
' with End.
Imports System.IO
Imports System.Text

Partial Module AppUtilities

    ''' <summary>
    ''' If any of these three flags is True, CreateBackupCopy copies the database and runs
    ''' ProcessDatabaseRecords; if all are False, it only calls DatabaseAccess.ExecuteUpdate.
    ''' </summary>
    Friend HasLegacyData As Boolean
    Friend HasArchiveData As Boolean
    Friend HasImportData As Boolean
    ''' <summary>
    ''' Decides which text boxes ApplyConfiguration writes: the upgrade fields when True, and the
    ''' default and description fields otherwise.
    ''' </summary>
    Friend IsUpgradeMode As Boolean
    Friend IsRunning As Boolean
    Friend IsSuccessful As Boolean
    Friend ProgressStep As Integer
    ''' <summary>
    ''' Only ConfirmAndBackup sets this, after the file copy succeeds; RunUpdateSequence uses it to
    ''' decide whether to stop UpdateTimer, log the elapsed seconds and close ConversionForm.
    ''' </summary>
    Friend IsBackupMade As Boolean
    Friend LogBuffer As StringBuilder
    Friend BackupNamePrefix As String
    ''' <summary>
    ''' Serves as the source file for both backup copies and is appended to ConnectionPrefix to
    ''' build every OleDb connection string in this module.
    ''' </summary>
    Friend DatabasePath As String
    Friend ConnectionPrefix As String
    Friend StatusText As String
    ''' <summary>
    ''' ConfirmAndBackup sets this True; RunUpdateSequence puts back the value it had on entry once
    ''' the step chain ends.
    ''' </summary>
    Friend IsUpdating As Boolean

    ''' <summary>
    ''' Started in ConfirmAndBackup and stopped in RunUpdateSequence, so the logged time covers the
    ''' backup and every later step in the chain.
    ''' </summary>
    Private UpdateTimer As Stopwatch

    ''' <summary>
    ''' Writes the three local values into the billing form every time, and into the frequency and
    ''' description forms only when those exist. IsUpgradeMode picks the field set on each form. Any
    ''' exception is logged rather than raised.
    ''' </summary>
    Friend Sub ApplyConfiguration()
        Dim upgradeValue As String
        Dim defaultValue As String
        Dim descriptionValue As String
        Try
            upgradeValue = ""
            defaultValue = ""
            descriptionValue = ""
            If IsUpgradeMode Then
                AutomationFactory.BillingForm.txtBillFreqCode.Text = upgradeValue
                AutomationFactory.BillingForm.txtBillFreqUpgrade.Text = upgradeValue
            Else
                AutomationFactory.BillingForm.txtBillFreqDefault.Text = defaultValue
                AutomationFactory.BillingForm.txtBillFreqDesc.Text = descriptionValue
            End If
            ' Skips a form that was never created or has been closed, so no text is written to a
            ' disposed control.
            If Not (AutomationFactory.FrequencyForm Is Nothing OrElse AutomationFactory.FrequencyForm.IsDisposed) Then
                If IsUpgradeMode Then
                    AutomationFactory.FrequencyForm.txtFrequencyUpgrade.Text = upgradeValue
                Else
                    AutomationFactory.FrequencyForm.txtFrequencyDefault.Text = defaultValue
                End If
            End If
            If Not (AutomationFactory.DescriptionForm Is Nothing OrElse AutomationFactory.DescriptionForm.IsDisposed) Then
                If IsUpgradeMode Then
                    AutomationFactory.DescriptionForm.txtDescriptionUpgrade.Text = upgradeValue
                Else
                    AutomationFactory.DescriptionForm.txtDescriptionDefault.Text = defaultValue
                End If
            End If
        Catch ea As Exception
            WriteLog(ErrorPrefix & ea.TargetSite.Name & "" & ea.Message, True, False)
        End Try
    End Sub

    ''' <summary>
    ''' Marks the update as running and resets ProgressStep. It then makes sure a status form
    ''' exists. Showing and then hiding it creates the form, sets hns, and leaves it out of sight.
    ''' </summary>
    Public Sub StartUpdate()
        IsRunning = True
        ProgressStep = 0
        ApplicationHost.Prepare()
        Application.DoEvents()
        StatusText = "" & PrimaryNumber
        If AutomationFactory.StatusForm Is Nothing OrElse AutomationFactory.StatusForm.IsDisposed Then
            AutomationFactory.StatusForm = New ImageEditorForm
        End If
        AutomationFactory.StatusForm.Show()
        AutomationFactory.StatusForm.hns = True
        AutomationFactory.StatusForm.Hide()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Each later Case runs a shorter tail of the same chain, so the matched version decides how
    ''' many steps are skipped. Every update chain starts with ConfirmAndBackup and ends with
    ''' RepairSchema.
    ''' </summary>
    Friend Sub RunUpdateSequence()
        Dim versionText As String
        Dim programsTitle As String
        ' Saved so IsUpdating returns to its entry value even after ConfirmAndBackup sets it True
        ' or a step throws.
        Dim wasUpdating As Boolean = IsUpdating
        Try
            versionText = GetColumnType()
            ' Reset here, and only the two confirmation branches below set it True; the update
            ' chains leave it False.
            IsSuccessful = False
            Select Case versionText
                Case ""
                    programsTitle = ""
                    ' When LogBuffer holds text, the program ends after the exclamation message
                    ' whatever the user answers; OK only opens files first.
                    If LogBuffer.Length > 0 AndAlso String.Compare(LogBuffer.ToString(), "") > 0 Then
                        If MsgBox("", MsgBoxStyle.Question Or MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical, programsTitle) = MsgBoxResult.Ok Then
                            OpenFilesSequentially("", String.Empty, String.Empty)
                        End If
                        MsgBox("You must disable or remove these programs before running PridaRix.", MsgBoxStyle.Exclamation, "")
                        End
                    End If
                    ' Cancel ends the program at once. OK only logs and marks success; no
                    ' uninstall happens in this method.
                    If MsgBox("You have some of these out-of-date programs installed on your system." & vbCrLf & vbCrLf & "All versions of these programs must be uninstalled for PridaRix to run." & vbCrLf & vbCrLf & "Do you want to uninstall these programs now?", MsgBoxStyle.Question Or MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical, programsTitle) = MsgBoxResult.Cancel Then
                        MsgBox("You must disable or remove these programs before running PridaRix.", MsgBoxStyle.Exclamation, "")
                        End
                    Else
                        WriteLog("Warburgset ejussdem iterum harmoniam consensumque conficiunt", True, False)
                        IsSuccessful = True
                    End If
                ' Accepting the older database only logs the version and sets IsSuccessful; no
                ' schema step runs in this branch.
                Case "", "", "", ""
                    Dim accessTitle As String = ""
                    If MsgBox("You may need to backup this database before running PridaRix against it." & vbCrLf & vbCrLf & "Are you sure you want to open an Access database from an earlier version of PridaRix?", MsgBoxStyle.Question Or MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical, accessTitle) = MsgBoxResult.Cancel Then
                        MsgBox("You must disable or remove these programs before running PridaRix.", MsgBoxStyle.Exclamation, "")
                        End
                    Else
                        WriteLog("Warburgset ejussdem iterum harmoniam consensumque conficiunt" & versionText, True, False)
                        IsSuccessful = True
                    End If
                ' This is the longest chain and the only one that includes CreateBackupCopy.
                Case ""
                    ConfirmAndBackup()
                    CreateBackupCopy()
                    RunSchemaUpdateOne()
                    RunSchemaUpdateTwo()
                    CreateSchema()
                    CreateTables()
                    RunUpgrade()
                    MigrateSchema()
                    RepairSchema()
                Case ""
                    ConfirmAndBackup()
                    RunSchemaUpdateOne()
                    RunSchemaUpdateTwo()
                    CreateSchema()
                    CreateTables()
                    RunUpgrade()
                    MigrateSchema()
                    RepairSchema()
                Case ""
                    ConfirmAndBackup()
                    RunSchemaUpdateTwo()
                    CreateSchema()
                    CreateTables()
                    RunUpgrade()
                    MigrateSchema()
                    RepairSchema()
                Case ""
                    ConfirmAndBackup()
                    CreateSchema()
                    CreateTables()
                    RunUpgrade()
                    MigrateSchema()
                    RepairSchema()
                Case ""
                    ConfirmAndBackup()
                    CreateTables()
                    RunUpgrade()
                    MigrateSchema()
                    RepairSchema()
                Case ""
                    ConfirmAndBackup()
                    RunUpgrade()
                    MigrateSchema()
                    RepairSchema()
                Case ""
                    ConfirmAndBackup()
                    MigrateSchema()
                    RepairSchema()
                Case ""
                    ConfirmAndBackup()
                    RepairSchema()
            End Select
        Catch ea As Exception
            ' An exception from any step lands here, so the steps after the failing one in the
            ' chain are skipped, but the cleanup below still runs.
            WriteLog(ErrorPrefix & ea.TargetSite.Name & "" & ea.Message, True, False)
        End Try
        IsUpdating = wasUpdating
        ' Only when a backup was made do the timer stop, the time log, ConversionForm close and
        ' focus return to MainForm.
        If IsBackupMade Then
            UpdateTimer.Stop()
            WriteLog("It took " & UpdateTimer.Elapsed.TotalSeconds & " seconds to convert your mdb file to the new accdb format.", True, False)
            AutomationFactory.ConversionForm.Close()
            Application.DoEvents()
            AutomationFactory.MainForm.Activate()
            Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' OK starts the conversion: it shows ConversionForm, starts the timer and copies the database
    ''' beside itself under a name with a time-based suffix. Cancel ends the application.
    ''' </summary>
    Private Sub ConfirmAndBackup()
        If MsgBox("You are about to convert your existing PridaRix database. We strongly recommend that you backup your ""pridarix.mdb"" file before running this process." & vbCrLf & vbCrLf & "Are you sure you want to continue?", MsgBoxStyle.Question Or MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical, "") = MsgBoxResult.Ok Then
            IsUpdating = True

            AutomationFactory.ConversionForm.Show()
            AutomationFactory.ConversionForm.Refresh()
            Application.DoEvents()
            UpdateTimer.Start()
            Dim backupFile As String
            backupFile = Path.Combine(Path.GetDirectoryName(DatabasePath), "pridarix_pre_mdb2accdb" & Format(Now, "") & ".accdb")
            WriteLog("Backup Phase.", True, False)
            WriteLog("Database file: " & DatabasePath & "...", False, False)
            WriteLog("Backup file: " & backupFile & "...", False, False)
            WriteLog("Copy mdb file...", False, False)
            Application.DoEvents()
            ' File.Copy without overwrite throws if the target exists. The exception reaches
            ' RunUpdateSequence's handler before IsBackupMade is set, so the rest of the chain is
            ' skipped.
            File.Copy(DatabasePath, backupFile)
            Application.DoEvents()
            WriteLog("mdb file backed up directory ..", True, False)
            Application.DoEvents()
            IsBackupMade = True
        Else
            End
        End If
    End Sub

    ''' <summary>
    ''' Runs only in the longest update chain. When any data flag is set, it copies the database
    ''' into the BackupNamePrefix folder and then runs ProcessDatabaseRecords. Its own exceptions
    ''' are logged, not raised.
    ''' </summary>
    Private Sub CreateBackupCopy()
        Dim backupFile As String
        Dim backupDate As DateTime

        WriteLog("MDB 2 ACCDB check...", True, False)

        Try
            If HasLegacyData Or HasImportData Or HasArchiveData Then
                MsgBox("No form can be open during the conversion process. Close any open forms and try again.", MsgBoxStyle.Exclamation, "")
                backupDate = Now
                backupFile = Path.Combine(BackupNamePrefix, "pridarix_pre_mdb2accdb" & Format(backupDate.Date, "") & ".accdb")
                ' An existing backup with the same name makes the sub exit before copying or
                ' converting; the chain in RunUpdateSequence then carries on.
                If File.Exists(backupFile) = True Then
                    MsgBox("Backup-file: " & backupFile & " already exists.", MsgBoxStyle.Critical, "File exist")
                    Exit Sub
                End If
                File.Copy(DatabasePath, backupFile)
                WriteLog(DatabasePath & " Backup-file: " & backupFile, True, False)
                ' Success shows the restart message and runs ExecuteUpdate. Failure only shows a
                ' message and logs, leaving the copied backup in place.
                If ProcessDatabaseRecords() = True Then
                    MsgBox("Conversion process ran successful." & vbCrLf & vbCrLf & "Please restart PridaRix and try again.", MsgBoxStyle.Exclamation, "Mdb2accdb")
                    WriteLog("MDB 2 ACCDB Exit 2.", True, False)
                    DatabaseAccess.ExecuteUpdate("")
                    WriteLog("MDB 2 ACCDB done.", True, False)
                Else
                    MsgBox("An error occured in the conversion process. Please check and try again.", MsgBoxStyle.Exclamation, "File exist")
                    WriteLog("MDB 2 ACCDB Failed 2.", True, False)
                End If
            Else
                DatabaseAccess.ExecuteUpdate("")
            End If
        Catch exc As Exception
            WriteLog("MDB 2 ACCDB Failed 3." & exc.ToString, True, False)
        End Try

    End Sub

    ''' <summary>
    ''' Reads every non-null bills.callMonth value over a new connection and returns True only when
    ''' the whole read loop completes. Any error shows a message box and leaves the result False.
    ''' </summary>
    Private Function ProcessDatabaseRecords() As Boolean
        Dim reader As OleDb.OleDbDataReader = Nothing

        Dim record As ChannelRecord
        Dim connectionString As String
        Dim selectSql As String
        Dim convertedValue As String
        Dim conIn As OleDb.OleDbConnection
        Dim result As Boolean = False

        Try
            Try
                connectionString = ConnectionPrefix & DatabasePath
                selectSql = "Select callMonth from bills where callmonth is not null"
                convertedValue = String.Empty
                conIn = New OleDb.OleDbConnection(connectionString)

                Dim cmdIn As New OleDb.OleDbCommand(selectSql, conIn)

                Try
                    conIn.Open()

                    ' CloseConnection makes closing the reader also close conIn; the Finally block
                    ' still checks the state in case the reader was never created.
                    reader = cmdIn.ExecuteReader(CommandBehavior.CloseConnection)

                    Try
                        Dim moreRows As Boolean = reader.Read()
                        ' The loop ends when Read returns False. An error inside the loop is
                        ' rethrown, so the function returns False.
                        Do While moreRows
                            ' GetString needs a text column. A value of another type throws, which
                            ' ends the loop and makes the function return False.
                            record.Code = reader.GetString(0)

                            convertedValue = KeepOnlyChars(record.Code, "")

                            ' A row is skipped when filtering leaves it unchanged, when it is one
                            ' character long, or when it is empty. For example, a one-character
                            ' code is skipped even if KeepOnlyChars would change it.
                            If Not (convertedValue = record.Code Or record.Code.Length = 1 Or record.Code = "") Then
                                LoadProfile(record.Code)
                                StoreProfileImage(convertedValue)
                            End If
                            moreRows = reader.Read()
                        Loop
                    Catch
                        Throw
                    End Try
                    result = True
                Catch ex As Exception
                    MsgBox(ErrorPrefix & ex.TargetSite.Name & "" & ex.Message, MsgBoxStyle.OkOnly, Nothing)
                Finally
                    If (reader IsNot Nothing) Then
                        reader.Close()
                    End If
                    ' Covers the case where Open succeeded but ExecuteReader failed, so no reader
                    ' owns the connection.
                    If (conIn.State = ConnectionState.Open) Then
                        conIn.Close()
                    End If
                End Try
            Catch ex As Exception
                MsgBox(ErrorPrefix & ex.TargetSite.Name & "" & ex.Message, MsgBoxStyle.OkOnly, Nothing)
            End Try
        Catch
        End Try
        Return result

    End Function

    ''' <summary>
    ''' Runs two DELETE statements on payouts, each on its own connection. keyDeleted becomes True
    ''' only if both complete. If the first succeeds and the second fails, the first deletion stays
    ''' applied and the program ends.
    ''' </summary>
    Private Sub RunSchemaUpdateOne()
        Dim connectionString As String

        WriteLog("Delete mr key...", True, False)
        Dim keyDeleted As Boolean = False
        Try
            connectionString = ConnectionPrefix & DatabasePath
            Dim mdbConn3 As New OleDb.OleDbConnection(connectionString)
            mdbConn3.Open()
            ' LEFT(…,2) matches on the first two characters, so a name such as 'mrX' is removed,
            ' while a one-character name like 'm' is kept.
            Dim keySQL As String = "DELETE FROM payouts WHERE LEFT([payoutname],2) = 'mr'"
            Dim cmdIn1 As New OleDb.OleDbCommand(keySQL, mdbConn3)
            cmdIn1.ExecuteNonQuery()
            mdbConn3.Close()
            cmdIn1.Dispose()

            Dim MdbConn4 As New OleDb.OleDbConnection(connectionString)
            MdbConn4.Open()
            ' Removes every payout whose code starts with '67', for example '6712', but keeps
            ' '76'.
            Dim keySQL2 As String = "DELETE FROM payouts WHERE LEFT([payoutcode],2) = '67'"
            Dim cmd As New OleDb.OleDbCommand(keySQL2, MdbConn4)
            cmd.ExecuteNonQuery()
            MdbConn4.Close()
            cmd.Dispose()
            keyDeleted = True

        Catch x As OleDb.OleDbException
            WriteLog(ErrorPrefix & x.TargetSite.Name & "" & x.Message, True, False)
        Catch ex As Exception
            WriteLog(ErrorPrefix & ex.TargetSite.Name & "" & ex.Message, True, False)
        End Try
        ' Any failure above ends the application with End after the critical message, so later
        ' steps never run on a half-updated database.
        If keyDeleted = True Then
            DatabaseAccess.ExecuteUpdate("")
            WriteLog("Deleted mr key...", True, False)
        Else
            MsgBox("Program has not upgraded/updated correctly." & vbCrLf & vbCrLf & "Please check with developer.", MsgBoxStyle.Critical, "")
            End
        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern as RunSchemaUpdateOne, but removes payouts whose name starts with
    ''' '07' and authorisations whose code starts with '07'. Success shows a message asking the user
    ''' to redefine the codes.
    ''' </summary>
    Private Sub RunSchemaUpdateTwo()
        Dim connectionString As String

        WriteLog("Delete 07 key...", True, False)
        Dim keyDeleted As Boolean = False
        Try
            connectionString = ConnectionPrefix & DatabasePath
            Dim mdbConn3 As New OleDb.OleDbConnection(connectionString)
            mdbConn3.Open()
            Dim keySQL As String = "DELETE FROM payouts WHERE LEFT([payoutname],2) = '07'"
            Dim cmdIn1 As New OleDb.OleDbCommand(keySQL, mdbConn3)
            cmdIn1.ExecuteNonQuery()
            mdbConn3.Close()
            cmdIn1.Dispose()

            Dim MdbConn4 As New OleDb.OleDbConnection(connectionString)
            MdbConn4.Open()
            ' This is the only step here that touches the authorisations table; its match rule is
            ' the same two-character prefix check on AuthorisationCode.
            Dim keySQL2 As String = "Delete from authorisations where Left([AuthorisationCode],2) = '07'"
            Dim cmd As New OleDb.OleDbCommand(keySQL2, MdbConn4)
            cmd.ExecuteNonQuery()
            MdbConn4.Close()
            cmd.Dispose()
            keyDeleted = True

        Catch x As OleDb.OleDbException
            WriteLog(ErrorPrefix & x.TargetSite.Name & "" & x.Message, True, False)
        Catch ex As Exception
            WriteLog(ErrorPrefix & ex.TargetSite.Name & "" & ex.Message, True, False)
        End Try
        ' As in RunSchemaUpdateOne, a failure of either delete ends the application immediately.
        If keyDeleted = True Then
            DatabaseAccess.ExecuteUpdate("")
            WriteLog("Deleted 07 key...", True, False)
            MsgBox("The codes 'mr' and '07' is deleted." & vbCrLf & "Please redefine these codes in Schedular Options.", MsgBoxStyle.Exclamation, "Conversion done")
        Else
            MsgBox("Program has not upgraded/updated correctly." & vbCrLf & vbCrLf & "Please check with developer.", MsgBoxStyle.Critical, "")
            End
        End If
    End Sub

End Module

' Merges two Access databases into a new output file in two passes, driven by the merge button on
' this form. The form first checks the paths and copies the template Merge.mdb to the output path.
' It then checks both inputs' hashes with Hashing.CalculateHash. Phase one combines the primary
' and secondary databases into a temporary relations.mdb. Phase two copies that result into the
' output. Within each phase, HandleTables copies the lookup tables, renumbers the Center rows
' through two id mapping arrays shared as fields, and then moves images into those new numbers;
' boolEnabled is the shared flag that stops every step once it is cleared.
Imports System.Data.OleDb
Imports System.IO

Public NotInheritable Class MergeForm

    ''' <summary>
    ''' Every connection string is this Jet prefix plus a file path. Queries reach a second database
    ''' through the Jet form [path].Table, so one open connection can read another file.
    ''' </summary>
    Private strProvider As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source="
    ''' <summary>
    ''' Id mapping for the database passed as the destination. Index 0 of the first dimension holds
    ''' a row's CENTER_ID and index 1 its new number, or -1 when the row is dropped. The second
    ''' dimension is the order in which BuildRelationTable read the rows.
    ''' </summary>
    Private intOriRelation(1, 2000000) As Integer
    ''' <summary>
    ''' Same layout for the database passed as the original. Its numbers continue after the
    ''' destination's, so no two kept rows share a number.
    ''' </summary>
    Private intDestRelation(1, 2000000) As Integer
    ''' <summary>
    ''' Name and date stamp of each destination Center row, stored at its read position. The second
    ''' pass uses these to find rows that also exist in the first database.
    ''' </summary>
    Private oriRec(2000000) As FileRecord
    ''' <summary>
    ''' Path of the template database in the current directory. It is copied both to the merged
    ''' output and to the temporary relations file.
    ''' </summary>
    Private strInMerge As String = Environment.CurrentDirectory & "\Merge.mdb"
    ''' <summary>
    ''' Counts inserted Center rows over both phases and feeds MergeProgress.Value. It is reset only
    ''' when a merge starts, so phase two continues from where phase one stopped.
    ''' </summary>
    Private intCounter As Integer = 0
    ''' <summary>
    ''' Run flag. It is cleared when the form closes, when FindRelation misses an id and when a
    ''' Center row can't be read. Row loops test it on each row, and HandleTables tests it before
    ''' each step.
    ''' </summary>
    Private boolEnabled As Boolean = True

    ''' <summary>
    ''' Restores the three paths saved by Main_Closing in user settings.
    ''' </summary>
    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        PrimaryTextBox2.Text = My.Settings.Primary
        SecondaryTextBox.Text = My.Settings.Secondary
        MergedTextBox2.Text = My.Settings.Merged
    End Sub

    ''' <summary>
    ''' Saves the paths back to settings. Clearing boolEnabled here ends any row loop that is still
    ''' running, because those loops call DoEvents and test the flag on every row.
    ''' </summary>
    Private Sub Main_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        My.Settings.Primary = PrimaryTextBox2.Text
        My.Settings.Secondary = SecondaryTextBox.Text
        My.Settings.Merged = MergedTextBox2.Text
        My.Settings.Save()
        boolEnabled = False
    End Sub

    ''' <summary>
    ''' One handler serves all three browse buttons and chooses the text box by the clicked
    ''' control's Name. A Name that matches no Case leaves every box unchanged, and any exception is
    ''' swallowed.
    ''' </summary>
    Private Sub Bladeren(ByVal sender As Object, ByVal e As System.EventArgs) Handles BrowsePrimaryButton.Click, BrowseMergedButton2.Click, BrowseSecondaryButton2.Click

        Try
            With FileDialog
                .FileName = String.Empty
                .Filter = "Alle Microsoft Access-bestanden (*.accdb; *.mdb)|*.accdb;*.mdb"
                .Multiselect = False
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    Select Case sender.Name
                        Case "bMainCopy" : PrimaryTextBox2.Text = FileDialog.FileName
                        Case "bDestinationMerge" : SecondaryTextBox.Text = FileDialog.FileName
                        Case "bDestinationTempDBCopy" : MergedTextBox2.Text = FileDialog.FileName
                    End Select
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Once a merge has finished, the same button closes the form. Otherwise the steps run in a
    ''' fixed order: validate, confirm overwriting, copy the template to the output, check the
    ''' hashes, then run both merge phases.
    ''' </summary>
    Private Sub bMerge_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MergeButton.Click

        If MergeButton.Text = "Klaar" Then
            Me.Close()
        Else
            If Validate() Then
                Dim boolSuccessfulCopy As Boolean = False

                ' Declining returns before anything is copied, so the existing output file stays
                ' as it was.
                If System.IO.File.Exists(MergedTextBox2.Text) Then
                    Beep()
                    If MsgBox("Doeldatabase bestaat. Overschrijven?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question, "DB Merge") = MsgBoxResult.Yes Then
                        My.Computer.FileSystem.DeleteFile(MergedTextBox2.Text)
                    Else
                        Exit Sub
                    End If
                End If

                ' CopyFile without overwrite throws when the target exists, which is why the old
                ' file is deleted first. The output starts as a copy of the template, and phase
                ' two fills it.
                My.Computer.FileSystem.CopyFile(strInMerge, MergedTextBox2.Text)
                ' When the hash check fails, the copied template stays at the output path and the
                ' button keeps its text.
                boolSuccessfulCopy = PerformSecurityCheck()

                If boolSuccessfulCopy Then
                    StatusLabel.Visible = True
                    PathsGroup.Enabled = False
                    ' A merge stopped earlier by a missing id or an unreadable row must not stop this
                    ' one, nor leave its row count in the progress bar.
                    boolEnabled = True
                    intCounter = 0
                    ' Both phases run on the UI thread. The DoEvents calls inside them keep the
                    ' window repainting and let Main_Closing clear boolEnabled.
                    PerformRelationUpdate()
                    PathsGroup.Enabled = True
                    StatusLabel.Visible = False
                    MergeProgress.Visible = False
                    ' A missing id or an unreadable row stopped the merge, so it is not shown as
                    ' finished.
                    If Not boolEnabled Then Exit Sub
                    MergeButton.Text = "Klaar"
                    MergeButton.BackColor = System.Drawing.Color.Green
                    MergeButton.ForeColor = System.Drawing.Color.White
                    Beep()
                    If Me.WindowState = Windows.Forms.FormWindowState.Minimized Then
                        Me.WindowState = Windows.Forms.FormWindowState.Normal
                        Me.Focus()
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Adds every failing check to one message, so the user sees all problems at once. Paths are
    ''' compared as exact text, not as resolved files.
    ''' </summary>
    Private Function Validate() As Boolean
        Dim methodsuccessful As Boolean = True
        Dim message As String = String.Empty

        Try
            If Not System.IO.File.Exists(PrimaryTextBox2.Text) Then
                message &= vbCrLf & " - Main Destination file location not found."
            End If

            If Not System.IO.File.Exists(SecondaryTextBox.Text) Then
                message &= vbCrLf & " - Main Source file location not found."
            End If

            If PrimaryTextBox2.Text = SecondaryTextBox.Text Then
                message &= vbCrLf & " - Databases should be different."
            End If

            If PrimaryTextBox2.Text = MergedTextBox2.Text Then
                message &= vbCrLf & " - Tempdb should be different from both Destination and Source database."
            End If

            If SecondaryTextBox.Text = MergedTextBox2.Text Then
                message &= vbCrLf & " - Databases should be different."
            End If

            ' strInMerge is a full path built from the current directory, so only the same text
            ' matches here.
            If MergedTextBox2.Text = strInMerge Then
                message &= vbCrLf & " - Target file can't be equal to Merge.mdp file."
            End If

        Catch ex As Exception
            message &= vbCrLf & vbCrLf & " - Error occured: " & ex.Message.ToString
        End Try

        If message.Length > 0 Then
            methodsuccessful = False
            message = message.TrimEnd
            MsgBox(message, MsgBoxStyle.Exclamation, "DB Merge")
        End If

        Return methodsuccessful
    End Function

    ''' <summary>
    ''' Sets FileHelper.CombinedText to the primary path, then to the secondary path, and calls
    ''' Hashing.CalculateHash after each one. Both results must equal FileHelper.DefaultPrefix. Any
    ''' exception ends in False.
    ''' </summary>
    Private Function PerformSecurityCheck() As Boolean

        Dim boolSecured As Boolean = False

        Try
            FileHelper.CombinedText = PrimaryTextBox2.Text
            Dim strMainDestinationHash As String = Hashing.CalculateHash()

            FileHelper.CombinedText = SecondaryTextBox.Text
            Dim strSecondaryMainSourceHash As String = Hashing.CalculateHash()

            ' Either mismatch names the failing database and returns False without testing the
            ' other one.
            If strMainDestinationHash <> FileHelper.DefaultPrefix Then
                Beep()
                MsgBox("Hash op hoofddatabase (bron) komt niet overeen met hash in DBtocopy.mdb (" & FileHelper.DefaultPrefix & ").", MsgBoxStyle.OkOnly, "DB Merge")
                Return boolSecured
            End If

            If strSecondaryMainSourceHash <> FileHelper.DefaultPrefix Then
                Beep()
                MsgBox("Hash op nevendatabase (bron) komt niet overeen met hash in DBtocopy.mdb (" & FileHelper.DefaultPrefix & ").", MsgBoxStyle.OkOnly, "DB Merge")
                Return boolSecured
            End If

            boolSecured = True
        Catch ex As Exception
        End Try

        Return boolSecured
    End Function

    ''' <summary>
    ''' Builds the phase-one result in a file under the user's AppData folder, so neither input is
    ''' written. Phase two then rebuilds the chosen output from that file.
    ''' </summary>
    Private Sub PerformRelationUpdate()

        Dim strTemporaryDatabaseLocation As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Merge\relations.mdb"

        ' CreateDirectory does nothing when the folder already exists.
        System.IO.Directory.CreateDirectory(Path.GetDirectoryName(strTemporaryDatabaseLocation))

        If System.IO.File.Exists(strTemporaryDatabaseLocation) Then
            System.IO.File.Delete(strTemporaryDatabaseLocation)
        End If
        ' Also removes a file with the same name and an .mdp extension left in that folder.
        If System.IO.File.Exists(strTemporaryDatabaseLocation.Replace(".mdb", ".mdp")) Then
            System.IO.File.Delete(strTemporaryDatabaseLocation.Replace(".mdb", ".mdp"))
        End If

        ' A fresh copy of the template gives phase one the template's tables to fill.
        My.Computer.FileSystem.CopyFile(strInMerge, strTemporaryDatabaseLocation)
        'de originele van achter naar tempdb updaten, zodat zeker alles hierin staat waarover de relaties gaan
        HandleTables(1, PrimaryTextBox2.Text, SecondaryTextBox.Text, strTemporaryDatabaseLocation)
        'update de relaties van de al toegevoegde records in de bron naar de tempdb
        HandleTables(2, strTemporaryDatabaseLocation, strInMerge, MergedTextBox2.Text)

        ' The temporary file is removed only when both phases return normally. If an exception
        ' escapes, the file stays until the next run deletes it before copying.
        If System.IO.File.Exists(strTemporaryDatabaseLocation) Then
            System.IO.File.Delete(strTemporaryDatabaseLocation)
        End If
    End Sub

    ''' <summary>
    ''' intRefreshType 1 only adds the progress bar setup in MergeTable. The order of steps matters:
    ''' lookup tables first, then the Center rows are renumbered, then RecordMerge images are copied
    ''' using the mappings MergeTable built.
    ''' </summary>
    Private Sub HandleTables(ByVal intRefreshType As Integer, ByVal strDestination As String, ByVal strOriginal As String, ByVal strTemp As String)

        ' ReDim without Preserve gives new zeroed arrays, so phase two never sees phase one's
        ' mappings. Entries that are never set read as 0 and a Nothing Stamp.
        ReDim intOriRelation(1, 2000000)
        ReDim intDestRelation(1, 2000000)
        ReDim oriRec(2000000)

        ' boolEnabled turns False when the form closes, FindRelation misses an id or a Center row
        ' can't be read. Each later step is then skipped.
        If boolEnabled Then PrepareOldTemp(strTemp)
        ' Tables without a key take only the destination's rows.
        If boolEnabled Then HandleTable(strDestination, strOriginal, strTemp, "Descr")
        If boolEnabled Then HandleTable(strDestination, strOriginal, strTemp, "SubDescr")
        If boolEnabled Then HandleTable(strDestination, strOriginal, strTemp, "Source")
        If boolEnabled Then HandleTable(strDestination, strOriginal, strTemp, "Jurisdiction")
        ' Keyed tables take the union of both databases. The destination's row wins when both have
        ' the same key.
        If boolEnabled Then HandleTable(strDestination, strOriginal, strTemp, "Item", "ITEM_ID")
        If boolEnabled Then HandleTable(strDestination, strOriginal, strTemp, "SubItem", "SUBITEM_ID")
        If boolEnabled Then HandleTable(strDestination, strOriginal, strTemp, "SubItemCoherence", "SUBITEM_COHERENCE_ID")
        If boolEnabled Then HandleTable(strDestination, strOriginal, strTemp, "Read", "READ_ID")
        ' Center is merged row by row with renumbering, unlike the whole-table copies above.
        If boolEnabled Then MergeTable(strDestination, strOriginal, strTemp, "Center", "CENTER_ID", intRefreshType)
        If boolEnabled Then UpdateRowInRelatedTable(strDestination, strOriginal, strTemp, "RecordMerge", "RECORDMERGE_ID")
    End Sub

    ''' <summary>
    ''' Sets CombinedText to strTemp, then calls Hashing.BuildHash with DefaultPrefix. It then
    ''' empties User_Pw in the file named by MergedTextBox2, whatever strTemp is, and finally calls
    ''' Hashing.WriteHashString.
    ''' </summary>
    Private Sub PrepareOldTemp(ByVal strDoorType As String)
        FileHelper.CombinedText = strDoorType
        Hashing.BuildHash(FileHelper.DefaultPrefix)
        Dim c As OleDbConnection = New OleDbConnection(strProvider & MergedTextBox2.Text)
        c.Open()
        Dim cQuery As New OleDbCommand("DELETE * FROM User_Pw", c)
        cQuery.ExecuteNonQuery()

        c.Close() : c.Dispose()

        Hashing.WriteHashString()
    End Sub

    ''' <summary>
    ''' Replaces the table in strTemp with the destination's rows. Emptying the table first means a
    ''' rerun does not duplicate rows. The table name is placed into the SQL as text, so it must be
    ''' a real table name.
    ''' </summary>
    Private Sub HandleTable(ByVal strDestination As String, ByVal strOriginal As String, ByVal strTemp As String, ByVal strDoorType As String)
        Dim c As OleDbConnection = New OleDbConnection(strProvider & strTemp)
        c.Open()
        Dim cQuery As New OleDbCommand("DELETE * FROM " & strDoorType & "", c)
        cQuery.ExecuteNonQuery()
        cQuery.CommandText = "INSERT INTO " & strDoorType & " SELECT * FROM [" & strDestination & "]." & strDoorType & ""
        cQuery.ExecuteNonQuery()

        c.Close() : c.Dispose()
    End Sub

    ''' <summary>
    ''' Example: the original has keys 1, 2 and 3, and the destination has 2 and 4. Temp first gets
    ''' 1, 2 and 3, loses 2, then gets 2 and 4, ending with 1 and 3 from the original and 2 and 4
    ''' from the destination.
    ''' </summary>
    Private Sub HandleTable(ByVal strDestination As String, ByVal strOriginal As String, ByVal strTemp As String, ByVal strDoorType As String, ByVal strKey As String)
        Dim c As OleDbConnection = New OleDbConnection(strProvider & strTemp)
        c.Open()
        Dim cQuery As New OleDbCommand("DELETE * FROM " & strDoorType & "", c)
        cQuery.ExecuteNonQuery()
        cQuery.CommandText = "INSERT INTO " & strDoorType & " SELECT * FROM [" & strOriginal & "]." & strDoorType & ""
        cQuery.ExecuteNonQuery()
        ' Removes every original row whose key also exists in the destination, so the insert that
        ' follows cannot clash on the key.
        cQuery.CommandText = "DELETE * FROM " & strDoorType & " WHERE " & strDoorType & "." & strKey & " IN (SELECT " & strDoorType & "." & strKey & " FROM [" & strDestination & "]." & strDoorType & ")"
        cQuery.ExecuteNonQuery()
        cQuery.CommandText = "INSERT INTO " & strDoorType & " SELECT * FROM [" & strDestination & "]." & strDoorType & ""
        cQuery.ExecuteNonQuery()

        c.Close() : c.Dispose()
    End Sub

    ''' <summary>
    ''' Clears Center and the RecordMerge tables in strTemp and restarts the Center counter. It then
    ''' builds both id mappings from the two databases and inserts the kept rows, destination rows
    ''' first. Finally it renumbers the mappings to match the new counter values.
    ''' </summary>
    Private Sub MergeTable(ByVal strDestination As String, ByVal strOriginal As String, ByVal strTemp As String, ByVal strDoorType As String, ByVal strKey As String, ByVal intRefreshType As Integer)
        Dim c As OleDbConnection = New OleDbConnection(strProvider & strTemp)
        c.Open()
        ' Clearing the tables and resetting the counter are committed as one unit before other
        ' connections read from this file.
        Dim cQuery As New OleDbCommand("BEGIN TRANSACTION", c)
        cQuery.ExecuteNonQuery()
        cQuery = New OleDbCommand("DELETE * FROM " & strDoorType & "", c)
        cQuery.ExecuteNonQuery()
        ' COUNTER(1, 1) restarts the autonumber at 1 with a step of 1. The first inserted Center
        ' row therefore gets 1, and RecProgress depends on this.
        cQuery = New OleDbCommand("ALTER TABLE " & strDoorType & " ALTER COLUMN " & strKey & " COUNTER(1, 1)", c)
        cQuery.ExecuteNonQuery()
        cQuery = New OleDbCommand("DELETE * FROM RecordMerge", c)
        cQuery.ExecuteNonQuery()
        cQuery = New OleDbCommand("DELETE * FROM RecordMerge1", c)
        cQuery.ExecuteNonQuery()
        cQuery = New OleDbCommand("COMMIT TRANSACTION", c)
        cQuery.ExecuteNonQuery()
        c.Close() : c.Dispose()

        Dim intOriCount As Integer = 0
        Dim intDestCount As Integer = 0
        Dim intCount, intMatches As Integer
        Dim intDest As Integer = 0
        intCount = 0
        intMatches = 0

        ' The first database is read with the primary flag, which fills intOriRelation and oriRec.
        ' Numbering starts from intDest = 0.
        BuildRelationTable(strDestination, strDoorType, strKey, intDest, intCount, intMatches, intOriRelation, True)
        intOriCount = intCount
        ' Trims the mapping to the rows actually read, so loops over GetUpperBound(1) only see
        ' real rows. Preserve can change only the last dimension, which is why the row index is
        ' the second one.
        ReDim Preserve intOriRelation(1, intOriCount - 1)

        ' Keeps the entries up to the first Stamp that does not convert to a date. If entry 0
        ' fails, oriRec becomes empty.
        For intIndex As Integer = 0 To oriRec.Count - 1
            Try
                Dim dtmTest As Date = CDate(oriRec(intIndex).Stamp)
            Catch ex As Exception
                ReDim Preserve oriRec(intIndex - 1)
                Exit For
            End Try
        Next

        ' Sorts oriRec by date. After this, positions in oriRec no longer match row positions,
        ' which is why each record carries its own Index.
        Array.Sort(Of FileRecord)(oriRec, AddressOf CompareRecords)

        ' intDest continues from the first pass, so the second database's numbers come after the
        ' first's. BuildRelationTable resets intMatches, so after this call it counts only the
        ' second pass's matches.
        BuildRelationTable(strOriginal, strDoorType, strKey, intDest, intCount, intMatches, intDestRelation, False)
        intDestCount = intCount
        ReDim Preserve intDestRelation(1, intDestCount - 1)

        If intRefreshType = 1 Then
            ' Example: 10 rows, 8 rows and 3 matches give (10 + 8 - 3) * 2 = 30. The value is
            ' doubled because phase two advances the same intCounter, and the maximum is set only
            ' in phase one.
            MergeProgress.Maximum = (intOriCount + intDestCount - intMatches) * 2
            MergeProgress.Visible = True
            System.Windows.Forms.Application.DoEvents()
        End If

        ' Rows are inserted in reader order, first database before second, and rows mapped to -1
        ' are skipped. The order of the two calls decides which rows get the lower counter values.
        Update_Relation_Table(strDestination, strTemp, strDoorType, strKey, intOriRelation, True)
        Update_Relation_Table(strOriginal, strTemp, strDoorType, strKey, intDestRelation, False)
        ' Renumbering must happen after the inserts and before UpdateRowInRelatedTable reads the
        ' mappings.
        RecProgress(intOriRelation, intDestRelation)
    End Sub

    ''' <summary>
    ''' Renumbers every non-negative entry 1, 2, 3 and so on, first in intOriRelation and then in
    ''' intDestRelation, which closes the gaps left by dropped rows. Example: [1, -1, 3] and [-1, 5]
    ''' become [1, -1, 2] and [-1, 3]. When rows were inserted in this same order, the numbers equal
    ''' the CENTER_ID values the restarted counter gave them. The method works on the fields, not on
    ''' its parameters.
    ''' </summary>
    Private Sub RecProgress(ByRef intOriArray As Integer(,), ByRef intDestArray As Integer(,))
        Dim i As Integer = 0
        Dim intMove, intMove2 As Integer

        For intMove = 0 To intOriRelation.GetUpperBound(1)
            If intOriRelation(1, intMove) >= 0 Then
                i += 1
                intOriRelation(1, intMove) = i
            End If
        Next

        For intMove2 = 0 To intDestRelation.GetUpperBound(1)
            If intDestRelation(1, intMove2) >= 0 Then
                i += 1
                intDestRelation(1, intMove2) = i
            End If
        Next
    End Sub

    ''' <summary>
    ''' Decides for each Center row whether it is kept and under which new number. Rows are compared
    ''' by name plus a stamp built from Udate's date and Createdate's time. A flagged row (Disabled
    ''' or Hidden) usually wins over an unflagged copy with the same key. Kept rows get the next
    ''' intDest.
    ''' </summary>
    Private Sub BuildRelationTable(ByVal strDatabase As String, ByVal strDoorType As String, ByVal strKey As String, ByRef intDest As Integer, ByRef intCount As Integer, ByRef intMatches As Integer, ByRef intRelation As Integer(,), ByVal boolPrimary As Boolean)
        Dim intOri As Integer
        Dim strName As String = Nothing
        Dim dtmStart As Date
        intMatches = 0
        Dim rOri As OleDbDataReader = Nothing
        Dim boolDisabled, boolHidden As Boolean
        Dim intLoop As Integer
        Dim cOri As OleDbConnection
        Dim dtmLastDate As Date
        Dim strLastName As String
        Dim intFind As Integer
        Dim intId As Integer
        Dim cQryOri As OleDbCommand
        ' The GetInt32, GetDateTime, GetString and GetBoolean indices below depend on this column
        ' order.
        Dim strSql As String = "SELECT CENTER_ID, Udate, Createdate, Name, Disabled, Hidden FROM [" & strDatabase & "]." & strDoorType & ""

        cOri = New OleDbConnection(strProvider & strDatabase)
        cQryOri = New OleDbCommand(strSql, cOri)

        Try
            cOri.Open()
            rOri = cQryOri.ExecuteReader(CommandBehavior.CloseConnection)
            Try
                ' Seeds the "previous row" values so the first row is compared with Now and an
                ' empty name.
                dtmLastDate = Now
                strLastName = String.Empty

                intOri = 0
                Do While rOri.Read()
                    intId = rOri.GetInt32(0)
                    Dim start_date As Date = rOri.GetDateTime(1)
                    Dim end_date As Date = rOri.GetDateTime(2)
                    strName = rOri.GetString(3)
                    boolDisabled = rOri.GetBoolean(4)
                    boolHidden = rOri.GetBoolean(5)

                    ' Example: Udate 3 March 10:00 and Createdate 1 Jan 14:25:07 give a key stamp
                    ' of 3 March 14:25:07.
                    dtmStart = New Date(start_date.Year, start_date.Month, start_date.Day, end_date.Hour, end_date.Minute, end_date.Second)

                    ' Column 0 always gets the source id; column 1 is chosen by the cases below.
                    intRelation(0, intOri) = intId
                    If boolPrimary Then

                        ' Only the row just before this one is compared. Two rows with the same
                        ' key but another row between them are not matched here.
                        If strName = strLastName AndAlso dtmStart = dtmLastDate Then

                            ' A flagged duplicate replaces the previous row: the previous one
                            ' becomes -1 and this one gets a new number. This row is not stored in
                            ' oriRec.
                            If boolDisabled OrElse boolHidden Then
                                intMatches += 1
                                intRelation(1, intOri - 1) = -1
                                intDest += 1
                                intRelation(1, intOri) = intDest
                            Else
                                ' An unflagged duplicate is dropped but still stored in oriRec at
                                ' its position, with Index left at 0.
                                intMatches += 1
                                intRelation(1, intOri) = -1

                                oriRec(intOri).Stamp = CStr(dtmStart)
                                oriRec(intOri).Name = strName
                                oriRec(intOri).IsArchived = boolDisabled
                                oriRec(intOri).IsDeleted = boolHidden
                            End If
                        Else
                            ' A new key is numbered and stored with its number, so the second pass
                            ' can find it later.
                            intDest += 1
                            intRelation(1, intOri) = intDest
                            oriRec(intOri).Index = intDest
                            oriRec(intOri).Stamp = CStr(dtmStart)
                            oriRec(intOri).Name = strName
                            oriRec(intOri).IsArchived = boolDisabled
                            oriRec(intOri).IsDeleted = boolHidden
                        End If
                    ElseIf strName = strLastName AndAlso dtmStart = dtmLastDate Then

                        ' Example: row 7 holds 12 and row 8 is a flagged duplicate. Row 8 takes 12
                        ' and row 7 becomes -1.
                        If boolDisabled Or boolHidden Then
                            intRelation(1, intOri) = intRelation(1, intOri - 1)
                            intRelation(1, intOri - 1) = -1
                        Else
                            intMatches += 1
                            intRelation(1, intOri) = -1
                        End If
                    ElseIf RecordInFirstPhase(dtmStart, strName) Then

                        ' A flagged second copy replaces an unflagged first copy: the first copy's
                        ' entry becomes -1 and this row gets a new number. If the first copy was
                        ' already flagged, this row is dropped.
                        If boolDisabled Or boolHidden Then

                            intFind = Array.FindIndex(oriRec, Function(x As FileRecord) x.Name = strName AndAlso CDate(x.Stamp) = dtmStart)
                            If oriRec(intFind).IsArchived OrElse oriRec(intFind).IsDeleted Then
                                intMatches += 1
                                intRelation(1, intOri) = -1
                            Else
                                Dim intOldIndex As Integer = oriRec(intFind).Index
                                ' Finds the first-database entry that holds the first copy's
                                ' number. If no entry holds it, this row's entry keeps the value
                                ' it already had.
                                For intLoop = 0 To intOriRelation.GetUpperBound(1)
                                    If intOriRelation(1, intLoop) = intOldIndex Then
                                        intOriRelation(1, intLoop) = -1
                                        intDest += 1
                                        intRelation(1, intOri) = intDest
                                        Exit For
                                    End If
                                Next
                            End If
                        Else
                            ' An unflagged row the first database already has is dropped.
                            intMatches += 1
                            intRelation(1, intOri) = -1
                        End If
                    Else
                        intDest += 1
                        intRelation(1, intOri) = intDest
                    End If

                    ' Stores this row's key so the next row can be compared with it.
                    dtmLastDate = dtmStart
                    strLastName = strName
                    intOri += 1
                Loop
                ' A read error inside the loop goes to the inner Catch, which stops reading at
                ' that row, counts the rows read and stops the merge with its message.
                intCount = intOri
            Catch exInner As Exception
                intCount = intOri
                FileHelper.ShowError(FileHelper.ErrorPrefix & exInner.TargetSite.Name & " " & exInner.Message)
                boolEnabled = False
            End Try
        Catch ex As Exception
            ' A failure to open or query is only shown. boolEnabled stays as it was, and intCount
            ' keeps its incoming value.
            FileHelper.ShowError(FileHelper.ErrorPrefix & ex.TargetSite.Name & " " & ex.Message)
        Finally
            If rOri IsNot Nothing Then
                rOri.Close()
            End If
            If cOri.State = ConnectionState.Open Then
                cOri.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Linear search over oriRec, so the second pass costs its row count times the length of
    ''' oriRec.
    ''' </summary>
    Private Function RecordInFirstPhase(ByVal dtmValue As Date, ByVal strValue As String) As Boolean
        Return Array.FindIndex(oriRec, Function(x As FileRecord) x.Name = strValue AndAlso CDate(x.Stamp) = dtmValue) > -1
    End Function

    ''' <summary>
    ''' Orders records by date. CDate parses Stamp with the current culture, the same culture CStr
    ''' used to write it.
    ''' </summary>
    Private Function CompareRecords(ByVal recordA As FileRecord, ByVal recordB As FileRecord) As Integer
        Return Date.Compare(CDate(recordA.Stamp), CDate(recordB.Stamp))
    End Function

    ''' <summary>
    ''' Copies every row of strSourceDB's Center whose mapping is 0 or more into strTemp's Center
    ''' and advances the progress bar. All inserts run in one transaction, which is committed after
    ''' the loop even when an error stopped the reading.
    ''' </summary>
    Private Sub Update_Relation_Table(ByVal strSourceDB As String, ByVal strTemp As String, ByVal strDoorType As String, ByVal strKey As String, ByVal intRelationCouplingArray As Integer(,), ByVal boolIsPrimaryTable As Boolean)
        Dim rOri As OleDbDataReader = Nothing
        Dim cOri, cTemp As OleDbConnection
        Dim cQryOri As OleDbCommand
        Dim strSql As String = "SELECT CENTER_ID FROM [" & strSourceDB & "]." & strDoorType & ""

        cOri = New OleDbConnection(strProvider & strSourceDB)
        cQryOri = New OleDbCommand(strSql, cOri)
        Dim strSourceConnection As String = strProvider & strSourceDB
        ' The temp connection is built from FileHelper.HeaderText, not strProvider.
        Dim strTempConnection As String = FileHelper.HeaderText & strTemp
        cTemp = New OleDbConnection(strTempConnection)
        cTemp.Open()
        Dim cQryTemp As New OleDbCommand("BEGIN TRANSACTION", cTemp)
        cQryTemp.ExecuteNonQuery()

        Try
            cOri.Open()
            rOri = cQryOri.ExecuteReader(CommandBehavior.CloseConnection)
            FileHelper.CombinedText = strSourceDB
            ' boolEnabled is tested on each row, so a miss in FindRelation or closing the form
            ' ends the loop after the current row.
            Do While rOri.Read() AndAlso boolEnabled
                ' Loads the whole row by its CENTER_ID, opening a new connection for each row.
                FileHelper.State = LoadConfig(strSourceConnection, CStr(rOri.GetInt32(0)))
                ' A result of -1 means the row was dropped or its id is not in the mapping.
                FileHelper.State.Id = FindRelation(FileHelper.State.Id, intRelationCouplingArray)
                If FileHelper.State.Id >= 0 Then
                    layOver15(FileHelper.State, cTemp)
                    Me.intCounter += 1
                    Me.MergeProgress.Value = Me.intCounter
                    ' DoEvents lets the window handle clicks and closing during the loop.
                    System.Windows.Forms.Application.DoEvents()
                End If
            Loop
        Catch ex As Exception
            FileHelper.ShowError(FileHelper.ErrorPrefix & ex.TargetSite.Name & " " & ex.Message)
        Finally
            If rOri IsNot Nothing Then
                rOri.Close()
            End If
            If cOri.State = ConnectionState.Open Then
                cOri.Close()
            End If
        End Try

        cQryTemp = New OleDbCommand("COMMIT TRANSACTION", cTemp)
        cQryTemp.ExecuteNonQuery()
        cTemp.Close()
    End Sub

    ''' <summary>
    ''' Inserts one loaded Center row into the connection it is given. CENTER_ID is left out, so the
    ''' counter assigns it. Optional columns are removed from the SQL when their values are absent.
    ''' </summary>
    Private Sub layOver15(ByVal kopie As FileHelper.FileState, ByRef bron As OleDbConnection)

        Try
            ' An empty name is replaced by a fixed default name.
            If kopie.Location.Length = 0 Then kopie.Location = "Halfweg"

            Dim sColumn As String = "INSERT INTO Center (ID, Udate, Createdate, Name, Disabled, [Exists], Hidden, Dirty, Image_String, Ti, Image, IntPhoto, Pw) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"

            ' The Image column is kept only when IsHidden is set, StoredText is not empty and
            ' Payload exists. Otherwise all three are cleared.
            If kopie.IsHidden AndAlso kopie.Payload Is Nothing Then kopie.IsHidden = False
            If Not kopie.IsHidden OrElse kopie.StoredText = String.Empty OrElse kopie.Payload Is Nothing Then
                kopie.IsHidden = False
                kopie.StoredText = String.Empty
                kopie.Payload = Nothing
                ' Removes the column name and one trailing placeholder. All placeholders are
                ' identical, so dropping the last one keeps the counts equal. Example: 13 columns
                ' minus Image and IntPhoto leaves 11 columns and 11 placeholders.
                sColumn = sColumn.Replace(" Image,", String.Empty)
                sColumn = sColumn.Replace(", ?)", ")")
            End If

            ' IntPhoto is kept only when IsComplete is set and RetryCount is not 0.
            If Not kopie.IsComplete OrElse kopie.RetryCount = 0 Then
                kopie.RetryCount = 0
                kopie.IsComplete = False
                sColumn = sColumn.Replace(" IntPhoto,", String.Empty)
                sColumn = sColumn.Replace(", ?)", ")")
            End If

            Dim cRwdrCommand As New OleDbCommand(sColumn, bron)
            Try
                With cRwdrCommand
                    ' OleDb binds ? by position, not by name, so the Add order must follow the
                    ' column list. The conditional Adds for Image and IntPhoto sit at those
                    ' columns' places.
                    .Parameters.Add("ID", OleDbType.BSTR).Value = kopie.Label
                    ' Udate gets CreatedAt and Createdate gets ModifiedAt, the fields LoadConfig
                    ' filled from columns 2 and 3.
                    .Parameters.Add("Udate", OleDbType.Date).Value = kopie.CreatedAt
                    .Parameters.Add("Createdate", OleDbType.Date).Value = kopie.ModifiedAt
                    .Parameters.Add("Name", OleDbType.BSTR).Value = kopie.Location
                    .Parameters.Add("Disabled", OleDbType.Boolean).Value = kopie.IsHidden
                    .Parameters.Add("Exists", OleDbType.Boolean).Value = kopie.IsOpen
                    .Parameters.Add("Hidden", OleDbType.Boolean).Value = kopie.IsComplete
                    .Parameters.Add("", OleDbType.Boolean).Value = kopie.IsDirty
                    .Parameters.Add("Image_String", OleDbType.BSTR).Value = kopie.StoredText
                    .Parameters.Add("Ti", OleDbType.Boolean).Value = kopie.IsReadOnly
                    If kopie.IsHidden Then .Parameters.Add("Image", OleDbType.Binary).Value = kopie.Payload
                    If kopie.IsComplete Then .Parameters.Add("IntPhoto", OleDbType.Integer).Value = kopie.RetryCount
                    .Parameters.Add("Pw", OleDbType.Boolean).Value = kopie.IsValid
                End With
                cRwdrCommand.ExecuteNonQuery()

            Catch ex As Exception
                ' A failed insert is reported and the row is skipped, but the caller still counts
                ' it in the progress bar.
                FileHelper.ShowError("Er is iets verkeerd gegaan bij het invullen van de recordset. vindt update dus hier niet plaats.")
                FileHelper.ShowError(FileHelper.ErrorPrefix & ex.TargetSite.Name & " " & ex.Message)
            End Try

        Catch ex As Exception
            FileHelper.ShowError("Er heeft zich een vreemde fout voorgedaan! Kontakteer de programmeur!")
            FileHelper.ShowError(FileHelper.ErrorPrefix & ex.TargetSite.Name & " " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Reads one Center row by position from a SELECT *, so it depends on the table's column order.
    ''' Any read error is swallowed, and the defaults or the values read so far are returned.
    ''' </summary>
    Friend Function LoadConfig(ByVal strConnection As String, ByVal strId As String) As FileHelper.FileState
        Dim result As FileHelper.FileState

        Try
            Dim record As FileHelper.FileState = Nothing
            Dim reader As OleDbDataReader = Nothing
            Dim conn As OleDbConnection
            Dim cmd As OleDbCommand
            ' The id is joined into the SQL as text. The caller passes CStr of an integer.
            Dim strSql As String = "SELECT * FROM Center WHERE CENTER_ID = " & strId

            conn = New OleDbConnection(strConnection)
            cmd = New OleDbCommand(strSql, conn)

            Try
                ' Defaults returned when no row is found. RetryCount starts at 1, not 0.
                record.Id = 0
                record.Label = String.Empty
                record.CreatedAt = Now
                record.ModifiedAt = Now
                record.Location = String.Empty
                record.IsHidden = False
                record.StoredText = String.Empty
                record.Payload = Nothing
                record.IsOpen = False
                record.IsComplete = False
                record.RetryCount = 1
                record.IsDirty = False
                record.IsValid = False

                conn.Open()
                reader = cmd.ExecuteReader(CommandBehavior.CloseConnection)
                ' The result of Read is not tested. With no row, the next Get throws into the
                ' empty Catch.
                reader.Read()

                record.Id = reader.GetInt32(0)
                record.Label = reader.GetString(1)
                record.CreatedAt = reader.GetDateTime(2)
                record.ModifiedAt = reader.GetDateTime(3)
                record.Location = reader.GetString(4)
                record.IsHidden = reader.GetBoolean(6)
                record.IsOpen = reader.GetBoolean(7)
                record.IsComplete = reader.GetBoolean(8)
                record.IsDirty = reader.GetBoolean(9)
                If Not IsDBNull(reader.GetValue(10)) Then
                    record.StoredText = reader.GetString(10)
                End If
                record.IsReadOnly = reader.GetBoolean(12)
                record.IsValid = reader.GetBoolean(13)

                ' IntPhoto is read only when IsComplete is set, and the image only when IsHidden
                ' is set and IsComplete is not. Example: a row with both flags keeps Payload at
                ' Nothing, and layOver15 then clears its IsHidden.
                If record.IsComplete Then
                    If Not IsDBNull(reader.GetValue(11)) Then
                        record.RetryCount = CInt(reader.GetValue(11))
                    End If
                ElseIf record.IsHidden AndAlso Not reader.IsDBNull(5) Then
                    record.Payload = CType(reader.GetValue(5), Byte())
                End If
            Catch ex As Exception
            Finally
                If reader IsNot Nothing Then
                    reader.Close()
                End If
                If conn.State = ConnectionState.Open Then
                    conn.Close()
                End If
            End Try

            result = record
        Catch ex As Exception
            ' Returns Nothing only if building the command itself fails.
            result = Nothing
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Empties the "1" table of strTable in the temp file. It then copies images for the rows
    ''' listed in each source's table, using the renumbered mappings: destination first, then
    ''' original.
    ''' </summary>
    Private Sub UpdateRowInRelatedTable(ByVal strDestination As String, ByVal strOriginal As String, ByVal strTemp As String, ByVal strTable As String, ByVal strKey As String)
        Dim connTempdb As OleDbConnection = New OleDbConnection(strProvider & strTemp)
        connTempdb.Open()
        Dim cQuery As New OleDbCommand("DELETE * FROM " & strTable & "1", connTempdb)
        cQuery.ExecuteNonQuery()
        connTempdb.Close() : connTempdb.Dispose()

        CopyRelationRows(strDestination, strTemp, strTable, strKey, intOriRelation)
        CopyRelationRows(strOriginal, strTemp, strTable, strKey, intDestRelation)
    End Sub

    Private Sub CopyRelationRows(ByVal strFilePath As String, ByVal strTemp As String, ByVal strTable As String, ByVal strKey As String, ByVal intRelationCouplingArray As Integer(,))
        Dim reader As OleDbDataReader
        Dim cTemp, cQuery As OleDbConnection
        Dim strSourceConnection As String = strProvider & strFilePath
        reader = Nothing
        Dim strTempConnection As String
        Dim intId, intNewId As Integer
        Dim objImage As Object
        Dim cmd As OleDbCommand
        ' Reads the ids listed in the source's table named strTable plus "1".
        Dim strSql As String = "SELECT CENTER_ID FROM [" & strFilePath & "]." & strTable & "1"

        cQuery = New OleDbConnection(strSourceConnection)
        cmd = New OleDbCommand(strSql, cQuery)
        strTempConnection = FileHelper.HeaderText & strTemp
        cTemp = New OleDbConnection(strTempConnection)
        cTemp.Open()
        ' RecordMerge1 in the temp file is emptied on each call and rebuilt at the end. After both
        ' calls it lists every Center row that has an Image.
        Dim cQryTemp As New OleDbCommand("DELETE * FROM RecordMerge1", cTemp)
        cQryTemp.ExecuteNonQuery()

        Try
            cQuery.Open()
            reader = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            FileHelper.CombinedText = strFilePath
            objImage = New Object
            Do While reader.Read() AndAlso boolEnabled
                intId = reader.GetInt32(0)
                ' The source's own id is mapped to the new CENTER_ID, and a miss stops the loop
                ' through boolEnabled.
                intNewId = FindRelation(intId, intRelationCouplingArray)
                If intNewId >= 0 Then
                    ' Reads the image from the source's Center by its old id and writes it to the
                    ' temp file's Center under the new id.
                    objImage = ReadBlob(strSourceConnection, intId)
                    WriteBlob(strTempConnection, intNewId, objImage)
                End If
            Loop
        Catch ex As Exception
            FileHelper.ShowError(FileHelper.ErrorPrefix & ex.TargetSite.Name & " " & ex.Message)
        Finally
            If reader IsNot Nothing Then
                reader.Close()
            End If
            If cQuery.State = ConnectionState.Open Then
                cQuery.Close()
            End If
        End Try

        ' Rebuilds the list from every Center row in the temp file that now has an Image.
        cQryTemp = New OleDbCommand("INSERT INTO RecordMerge1 (CENTER_ID) SELECT CENTER_ID FROM Center WHERE Image IS NOT NULL", cTemp)
        cQryTemp.ExecuteNonQuery()
        cTemp.Close() : cTemp.Dispose()
    End Sub

    ''' <summary>
    ''' Writes one image by CENTER_ID. An OleDbException is dropped without a message; any other
    ''' error is shown.
    ''' </summary>
    Friend Sub WriteBlob(ByVal strCopyDB As String, ByVal intID As Integer, ByVal objPhoto As Object)
        Try
            Dim strQuery As String = "UPDATE Center SET Image = ? WHERE Center_ID = ?"

            Dim connTempdb As OleDbConnection = New OleDbConnection(strCopyDB)
            connTempdb.Open()

            Dim cmdUpdate As New OleDbCommand(strQuery, connTempdb)
            cmdUpdate.Parameters.Add("Image", OleDbType.Binary).Value = objPhoto
            cmdUpdate.Parameters.Add("image_Id", OleDbType.Integer).Value = intID

            cmdUpdate.ExecuteNonQuery()

            connTempdb.Close()
            cmdUpdate.Dispose()

        Catch oLeEx As OleDbException
        Catch ex As Exception
            FileHelper.ShowError(FileHelper.ErrorPrefix & ex.TargetSite.Name & " " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' strQuery is a connection string. Returns the image bytes, or Nothing when the value is null,
    ''' the row is missing or the read fails.
    ''' </summary>
    Friend Function ReadBlob(ByVal strQuery As String, ByVal intID As Integer) As Object
        Dim reader As OleDbDataReader
        Dim connPhoto As OleDbConnection
        Dim returnVal As Object = Nothing

        Try
            reader = Nothing
            Dim cmdPhoto As OleDbCommand
            Dim strSql As String = "SELECT image FROM Center WHERE Center_ID = " & intID

            connPhoto = New OleDbConnection(strQuery)
            cmdPhoto = New OleDbCommand(strSql, connPhoto)

            Try
                connPhoto.Open()
                reader = cmdPhoto.ExecuteReader(CommandBehavior.CloseConnection)
                reader.Read()
                If Not IsDBNull(reader.GetValue(0)) Then returnVal = CType(reader.GetValue(0), Byte())
            Catch ex As Exception
            Finally
                If reader IsNot Nothing Then
                    reader.Close()
                End If
                If connPhoto.State = Data.ConnectionState.Open Then
                    connPhoto.Close()
                End If
            End Try
        Catch ex As Exception
            FileHelper.ShowError(FileHelper.ErrorPrefix & ex.TargetSite.Name & " " & ex.Message)
        End Try

        Return returnVal
    End Function

    ''' <summary>
    ''' Linear search of index 0 for the source id; returns the matching index-1 value, which may be
    ''' -1 for a dropped row. A missing id shows an empty warning box, clears boolEnabled and also
    ''' returns -1.
    ''' </summary>
    Private Function FindRelation(ByVal intValue As Integer, ByVal intRelationCouplingArray As Integer(,)) As Integer
        Try
            For intIndex As Integer = 0 To intRelationCouplingArray.GetUpperBound(1)
                If intRelationCouplingArray(0, intIndex) = intValue Then
                    Return intRelationCouplingArray(1, intIndex)
                End If
            Next
            Beep()
            MsgBox("", MsgBoxStyle.Exclamation, "DB Merge")
            boolEnabled = False
        Catch ex As Exception
        End Try

        Return -1
    End Function

    ''' <summary>
    ''' One first-database Center row. Index is its number from the first pass. Stamp is the key
    ''' date as text. IsArchived and IsDeleted hold its Disabled and Hidden flags.
    ''' </summary>
    Friend Structure FileRecord
        Friend Index As Integer
        Friend Name As String
        Friend Stamp As String
        Friend IsArchived As Boolean
        Friend IsDeleted As Boolean
    End Structure
End Class

''' <summary>
''' The merge tool's job, through its own form: two databases made from the template merged into a
''' third, and a missing input stopped by the validation.
''' </summary>
Public Class MergeToolTests

    Private Const Template As String = "INSERT INTO Center (ID, Udate, Createdate, Name, Image, [Exists]) VALUES "

    Private mFolder As String
    Private mShown As New List(Of String)

    ''' <summary>A folder with the template Merge.mdb as the current directory, the relations file under it.</summary>
    Public Sub New()
        mFolder = IO.Path.Combine(IO.Path.GetTempPath(), "MergeToolTest" & Guid.NewGuid().ToString("N").Substring(0, 8)) & "/"
        IO.Directory.CreateDirectory(mFolder)
        Run(mFolder & "Merge.mdb", IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Merge.sql")))
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", mFolder & "config")
        Environment.CurrentDirectory = mFolder
    End Sub

    Private Function Run(ByVal file As String, ByVal sql As String) As String
        Using database As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & file)
            database.Open()
            Using command As New Mono.Data.Sqlite.SqliteCommand(sql, database)
                Return CStr(command.ExecuteScalar())
            End Using
        End Using
    End Function

    Private Function NewDatabase(ByVal name As String, ByVal rows As String) As String
        IO.File.Copy(mFolder & "Merge.mdb", mFolder & name)
        Run(mFolder & name, rows)
        Return mFolder & name
    End Function

    ''' <summary>Fills the boxes, clicks Merge and answers each message box, whose text it keeps.</summary>
    Private Function Merge(ByVal primary As String, ByVal secondary As String, ByVal merged As String, Optional ByVal form As MergeForm = Nothing) As MergeForm
        If form Is Nothing Then form = New MergeForm()
        form.Show()
        form.PrimaryTextBox2.Text = primary
        form.SecondaryTextBox.Text = secondary
        form.MergedTextBox2.Text = merged
        Using answer As New Timer() With {.Interval = 200}
            AddHandler answer.Tick, Sub()
                                        For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) Not TypeOf f Is MergeForm).ToList()
                                            mShown.Add(CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)))
                                            box.Close()
                                        Next
                                    End Sub
            answer.Start()
            form.MergeButton.PerformClick()
        End Using
        Return form
    End Function

    <Fact>
    Public Sub MergeKeepsTheRowsDropsTheDuplicateRenumbersAndCopiesTheImages()
        Dim first As String = NewDatabase("first.mdb", "INSERT INTO Item VALUES (1, 'A1'), (2, 'A2');" &
            Template & "('A1', '2024-01-05', '2024-01-05 09:00:00', 'Amsterdam', X'0A0B', 1), ('A2', '2024-02-10', '2024-02-10 10:30:00', 'Utrecht', NULL, 1)," &
            "('S1', '2024-03-15', '2024-03-15 14:00:00', 'Gedeeld', X'0C0D', 1); INSERT INTO RecordMerge1 VALUES (1), (3);")
        Dim second As String = NewDatabase("second.mdb", "INSERT INTO Item VALUES (2, 'B2'), (3, 'B3');" &
            Template & "('S1', '2024-03-15', '2024-03-15 14:00:00', 'Gedeeld', X'0C0D', 1), ('B1', '2024-04-20', '2024-04-20 08:15:00', 'Rotterdam', X'0E0F', 1);" &
            "INSERT INTO RecordMerge1 VALUES (1), (2);")

        Dim form As MergeForm = Merge(first, second, mFolder & "merged.mdb")

        Assert.Empty(mShown)
        Assert.Equal("Klaar", form.MergeButton.Text)
        Assert.Equal("1 Amsterdam 0A0B|2 Utrecht |3 Gedeeld 0C0D|4 Rotterdam 0E0F",
                     Run(mFolder & "merged.mdb", "SELECT group_concat(CENTER_ID || ' ' || Name || ' ' || ifnull(hex(Image), ''), '|') FROM (SELECT * FROM Center ORDER BY CENTER_ID)"))
        Assert.Equal("1 A1|2 A2|3 B3", Run(mFolder & "merged.mdb", "SELECT group_concat(ITEM_ID || ' ' || Name, '|') FROM (SELECT * FROM Item ORDER BY ITEM_ID)"))
        form.Dispose()
    End Sub

    <Fact>
    Public Sub MergeOfAMissingInputIsStoppedWithItsMessage()
        Dim form As MergeForm = Merge(mFolder & "missing.mdb", mFolder & "Merge.mdb", mFolder & "merged.mdb")

        Assert.Equal({vbCrLf & " - Main Destination file location not found."}, mShown)
        Assert.False(IO.File.Exists(mFolder & "merged.mdb"))
        Assert.Equal("&Cancel", form.MergeButton.Text)
        form.Dispose()

        ' An image row whose Center row is missing stops the merge with its (empty) warning.
        mShown.Clear()
        Dim first As String = NewDatabase("first.mdb", Template & "('A1', '2024-01-05', '2024-01-05 09:00:00', 'Amsterdam', X'0A0B', 1); INSERT INTO RecordMerge1 VALUES (1), (7);")
        Dim second As String = NewDatabase("second.mdb", Template & "('B1', '2024-04-20', '2024-04-20 08:15:00', 'Rotterdam', X'0E0F', 1); INSERT INTO RecordMerge1 VALUES (1);")
        form = Merge(first, second, mFolder & "merged.mdb")
        Assert.Equal({""}, mShown)
        Assert.Equal("&Cancel", form.MergeButton.Text)

        ' Without that row, the same form merges again.
        mShown.Clear()
        Run(first, "DELETE FROM RecordMerge1 WHERE CENTER_ID = 7")
        IO.File.Delete(mFolder & "merged.mdb")
        Merge(first, second, mFolder & "merged.mdb", form)
        Assert.Empty(mShown)
        Assert.Equal("Klaar", form.MergeButton.Text)
        form.Dispose()

        ' A Center row without a name can't be read, and the merge stops with that error alone.
        mShown.Clear()
        Dim unnamed As String = NewDatabase("unnamed.mdb", Template & "('B1', '2024-04-20', '2024-04-20 08:15:00', 'Rotterdam', X'0E0F', 1), ('B2', '2024-05-01', '2024-05-01 11:00:00', NULL, NULL, 1);")
        form = Merge(first, unnamed, mFolder & "unnamed merged.mdb")
        Assert.StartsWith(FileHelper.ErrorPrefix, mShown.Single())
        Assert.Equal("&Cancel", form.MergeButton.Text)
        form.Dispose()
    End Sub

End Class

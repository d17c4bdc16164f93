''' <summary>
''' The directory and the history in the program's database (through the Jet stand-in), the version
''' check, and the jobs of the History, Directory and Settings (Database tab) windows.
''' </summary>
<Collection("Program")>
Public Class DatabaseTests

    Private Shared Function Scalar(ByVal Sql As String) As Object
        Using connection As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & gDatabasePathAndFileName), command As New Mono.Data.Sqlite.SqliteCommand(Sql, connection)
            connection.Open()
            Return command.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Clicks, in the program's own modal dialogs and message boxes, the buttons named in turn.
    ''' </summary>
    Private Shared Function Answer(ByVal ParamArray Buttons() As String) As Timer
        Dim answers As New Queue(Of String)(Buttons)
        Dim clicker As New Timer With {.Interval = 300}
        AddHandler clicker.Tick, Sub()
                                     For Each form As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                         Dim button As Button = If(form.Modal, FindButton(form, If(answers.Count > 0, answers.Peek(), "")), Nothing)
                                         If button IsNot Nothing Then
                                             answers.Dequeue()
                                             button.PerformClick()
                                             Exit For
                                         End If
                                     Next
                                 End Sub
        clicker.Start()
        Return clicker
    End Function

    Private Shared Function FindButton(ByVal Parent As Control, ByVal Text As String) As Button
        For Each child As Control In Parent.Controls
            If TypeOf child Is Button AndAlso child.Visible AndAlso child.Text.Replace("&", "") = Text Then Return CType(child, Button)
            Dim found As Button = FindButton(child, Text)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub DirectoryEntriesAreAddedReadUpdatedAndDeleted()
        NewProgramFolder()
        AddEntrytoDirectory("", "NOBODY")
        AddEntrytoDirectory("5551234", "", "", "Jane Doe", True, New Bitmap(20, 10))

        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM Directory")))
        Dim entry As gDirectoryRecord = ReadDirectory("5551234")
        Assert.Equal("UNKNOWN", entry.CallerIDName)
        Assert.Equal(FormatCallerIDNumber("5551234"), entry.DirectoryNumber)
        Assert.Equal("Jane Doe", entry.DirectoryName)
        Assert.True(entry.Block)
        Assert.Equal(20, entry.Picture.Width)

        ' An update without a picture keeps the stored one.
        UpdateDirectoryEntry("5551234", "Jane Smith", "555-1234", False, Nothing)
        entry = ReadDirectory("5551234")
        Assert.Equal("Jane Smith", entry.DirectoryName)
        Assert.Equal("555-1234", entry.DirectoryNumber)
        Assert.False(entry.Block)
        Assert.Equal(20, entry.Picture.Width)

        Assert.True(DeleteDirectoryEntry("5551234"))
        Assert.Equal("", ReadDirectory("5551234").CallerIDNumber)
    End Sub

    <Fact>
    Public Sub HistoryEntriesAreAddedReadCountedAndDeleted()
        NewProgramFolder()
        AddEntryToHistory("5551234", #5/2/2024#, #2:40:00 PM#, "Line 1")
        AddEntryToHistory("5551234", #5/1/2024#, #10:15:00 AM#, "Line 1")
        AddEntryToHistory("5559876", #5/3/2024#, #9:00:00 AM#, "Line 2")

        Dim entry As gHistoryRecord = ReadHistory("5559876")
        Assert.Equal("5559876", entry.HistoryPhoneNumber)
        Assert.Equal(#5/3/2024#, entry.HistoryDate)
        Assert.Equal("Line 2", entry.HistoryPhoneLine)
        Assert.Equal(2, CountHistory("5551234"))
        Assert.Equal(#5/1/2024#, FindEarliestDateOnHistoryFile())

        Assert.True(DeleteHistoryEntry(CInt(Scalar("SELECT HistoryKey FROM History WHERE HistoryPhoneNumber = '5559876'"))))
        Assert.Equal(0, CountHistory("5559876"))
        Assert.True(GroupDeleteofHistoryEntries("5551234"))
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM History")))
    End Sub

    <Fact>
    Public Sub VersionOneDatabaseIsUpgradedWithItsRowsKept()
        Dim folder As String = NewProgramFolder()
        Assert.Equal("v2", modCommonFunctions.ConfirmDatabaseVersion())
        Scalar("DROP TABLE Directory")
        Scalar("CREATE TABLE Directory (CallerIDPhoneNumber TEXT PRIMARY KEY, CallerIDName TEXT, DirectoryNumber TEXT, DirectoryName TEXT, Block BIT NOT NULL DEFAULT 0)")
        Scalar("INSERT INTO Directory VALUES ('5550000', 'ROE RICHARD', NULL, NULL, 0)")
        Scalar("INSERT INTO Directory VALUES ('5551234', 'DOE JANE', '(555) 1234', 'Jane Doe', 1)")
        AddEntryToHistory("5551234", #5/1/2024#, #10:15:00 AM#, "Line 1")

        Assert.Equal("v2", modCommonFunctions.ConfirmDatabaseVersion())
        Assert.Equal("Jane Doe", ReadDirectory("5551234").DirectoryName)
        Assert.True(ReadDirectory("5551234").Block)
        Assert.Equal("ROE RICHARD", ReadDirectory("5550000").CallerIDName)
        Assert.Equal(1, CountHistory("5551234"))
        Assert.False(IO.File.Exists(folder & "~FallBack.mdb"))

        Scalar("DROP TABLE Directory")
        Assert.Equal("Unknown", modCommonFunctions.ConfirmDatabaseVersion())
        gDatabasePathAndFileName = folder & "none.mdb"
        Assert.Equal("Missing", modCommonFunctions.ConfirmDatabaseVersion())
    End Sub

    <Fact>
    Public Sub HistoryWindowListsCallsWithTheirDirectoryNamesAndDeletesTheCurrentOne()
        NewProgramFolder()
        AddEntrytoDirectory("5551234", "DOE JANE", "(555) 1234", "Jane Doe")
        AddEntryToHistory("5551234", #5/1/2024#, #10:15:00 AM#, "Line 1")
        AddEntryToHistory("5551234", #5/2/2024#, #2:40:00 PM#, "Line 1")
        Dim history As New frmHistory
        history.Show()

        Assert.Equal(#5/2/2024#, history.DataGrid1(0, 1))
        Assert.Equal("Jane Doe", history.DataGrid1(0, 3))
        Assert.Equal("(555) 1234", history.DataGrid1(1, 4))
        history.MenuDelete.PerformClick()
        Assert.Equal(1, CountHistory("5551234"))
        Assert.Equal(#5/1/2024#, history.DataGrid1(0, 1))
        ' With the list empty and no row current, Delete does nothing.
        history.MenuDelete.PerformClick()
        history.MenuDelete.PerformClick()
        Assert.Equal(0, CountHistory("5551234"))
        history.Close()
    End Sub

    <Fact>
    Public Sub HistoryPrintRunsOnToASecondPageWhenTheRowsDoNotFit()
        NewProgramFolder()
        Using page As New Bitmap(850, 1100), canvas As Graphics = Graphics.FromImage(page)
            Dim e As New Printing.PrintPageEventArgs(canvas, New Rectangle(100, 100, 650, 900), New Rectangle(0, 0, 850, 1100), New Printing.PageSettings())
            ' An empty history prints one page with the headers alone.
            Dim empty As New frmHistory
            empty.Show()
            empty.SampleJob_PrintPage(Nothing, e)
            Assert.False(e.HasMorePages)
            empty.Close()

            AddEntrytoDirectory("5551234", "DOE JANE", "(555) 1234", "Jane Doe")
            For day As Integer = 1 To 80
                AddEntryToHistory("5551234", #1/1/2024#.AddDays(day), #10:15:00 AM#, "Line 1")
            Next
            Dim history As New frmHistory
            history.Show()
            history.SampleJob_PrintPage(Nothing, e)
            Assert.True(e.HasMorePages)
            history.SampleJob_PrintPage(Nothing, e)
            Assert.False(e.HasMorePages)

            ' A filtered list prints its own rows, on one page.
            CType(history.DataGrid1.DataSource, DataView).RowFilter = "HistoryDate < #1/11/2024#"
            history.SampleJob_PrintPage(Nothing, e)
            Assert.False(e.HasMorePages)
            history.Close()
        End Using
    End Sub

    <Fact>
    Public Sub DirectoryWindowAddsTheEntryFilledInTheAddEditDialog()
        NewProgramFolder()
        Dim directory As New frmDirectory
        directory.Show()
        Dim clicker As New Timer With {.Interval = 300}
        AddHandler clicker.Tick, Sub()
                                     Dim dialog As frmDirectoryAddEdit = Application.OpenForms.OfType(Of frmDirectoryAddEdit)().FirstOrDefault()
                                     If dialog Is Nothing Then Exit Sub
                                     clicker.Stop()
                                     dialog.tbAECallerIDNumber.Text = "5550101"
                                     dialog.tbAECallerIDName.Text = "BUILDER BOB"
                                     dialog.tbAEDirectoryName.Text = "Bob Builder"
                                     dialog.cbBlock.Checked = True
                                     dialog.btnOK.PerformClick()
                                 End Sub
        clicker.Start()
        directory.MenuAdd.PerformClick()

        Assert.Equal("Bob Builder", ReadDirectory("5550101").DirectoryName)
        Assert.True(ReadDirectory("5550101").Block)
        Assert.Equal("5550101", directory.DataGrid1(0, 0))
        directory.Close()
    End Sub

    <Fact>
    Public Sub SettingsCompactBackupAndRestoreKeepTheRows()
        Dim folder As String = NewProgramFolder()
        RunStartStep("InitVariables")
        SavePreferences("")
        AddEntryToHistory("5551234", #5/1/2024#, #10:15:00 AM#, "Line 1")
        Dim settings As New frmSettings
        settings.Show()
        Dim page As Control = settings.btnCompact.Parent
        Do Until TypeOf page Is TabPage
            page = page.Parent
        Loop
        CType(page.Parent, TabControl).SelectedTab = CType(page, TabPage)
        Dim backup As String = folder & "PridaRix Backup " & Format(Now.Date, "yyyy-MM-dd")
        Dim answering As Timer = Answer("OK", "Save", "OK", "Yes", "Open", "OK")
        settings.btnCompact.PerformClick()
        settings.btnBackup.PerformClick()
        Assert.True(IO.File.Exists(backup & ".mdb"))
        Assert.True(IO.File.Exists(backup & ".dat"))
        Assert.False(IO.File.Exists(folder & "~NewFile.mdb"))

        AddEntryToHistory("5551234", #5/2/2024#, #10:15:00 AM#, "Line 1")
        settings.OpenFileDialog1.FileName = backup & ".mdb"
        settings.btnRestore.PerformClick()
        answering.Stop()
        Assert.Equal(1, CountHistory("5551234"))
        settings.Dispose()
    End Sub

End Class

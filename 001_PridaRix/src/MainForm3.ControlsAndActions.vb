''' <summary>
''' The MainForm3 members that its pieces use. The designer piece (MainForm3.Designer.vb)
''' creates the controls under other names than the class declares them: each designer name below
''' stands for the declared control.
''' </summary>
Partial Public NotInheritable Class MainForm3

    Private Property ActionButton As System.Windows.Forms.Button
        Get
            Return _actionButton
        End Get
        Set(ByVal value As System.Windows.Forms.Button)
            _actionButton = value
        End Set
    End Property
    Private Property OptionsGroup As System.Windows.Forms.GroupBox
        Get
            Return _optionsGroup
        End Get
        Set(ByVal value As System.Windows.Forms.GroupBox)
            _optionsGroup = value
        End Set
    End Property
    Private Property NoticeLabel As System.Windows.Forms.Label
        Get
            Return _noticeLabel
        End Get
        Set(ByVal value As System.Windows.Forms.Label)
            _noticeLabel = value
        End Set
    End Property
    Private Property FooterLabel As System.Windows.Forms.Label
        Get
            Return _footerLabel
        End Get
        Set(ByVal value As System.Windows.Forms.Label)
            _footerLabel = value
        End Set
    End Property
    Private Property HeaderLabel As System.Windows.Forms.Label
        Get
            Return _headerLabel
        End Get
        Set(ByVal value As System.Windows.Forms.Label)
            _headerLabel = value
        End Set
    End Property
    Private Property DataGrid As System.Windows.Forms.DataGrid
        Get
            Return _dataGrid
        End Get
        Set(ByVal value As System.Windows.Forms.DataGrid)
            _dataGrid = value
        End Set
    End Property
    Private Property MainMenu As System.Windows.Forms.MainMenu
        Get
            Return _mainMenu
        End Get
        Set(ByVal value As System.Windows.Forms.MainMenu)
            _mainMenu = value
        End Set
    End Property
    Private Property FileMenuItem As System.Windows.Forms.MenuItem
        Get
            Return _fileMenuItem
        End Get
        Set(ByVal value As System.Windows.Forms.MenuItem)
            _fileMenuItem = value
        End Set
    End Property
    Private Property OpenMenuItem As System.Windows.Forms.MenuItem
        Get
            Return _openMenuItem
        End Get
        Set(ByVal value As System.Windows.Forms.MenuItem)
            _openMenuItem = value
        End Set
    End Property
    Private Property SaveMenuItem As System.Windows.Forms.MenuItem
        Get
            Return _saveMenuItem
        End Get
        Set(ByVal value As System.Windows.Forms.MenuItem)
            _saveMenuItem = value
        End Set
    End Property
    Private Property ExitMenuItem As System.Windows.Forms.MenuItem
        Get
            Return _exitMenuItem
        End Get
        Set(ByVal value As System.Windows.Forms.MenuItem)
            _exitMenuItem = value
        End Set
    End Property
    Private Property EditMenuItem As System.Windows.Forms.MenuItem
        Get
            Return _editMenuItem
        End Get
        Set(ByVal value As System.Windows.Forms.MenuItem)
            _editMenuItem = value
        End Set
    End Property
    Private Property CopyMenuItem As System.Windows.Forms.MenuItem
        Get
            Return _copyMenuItem
        End Get
        Set(ByVal value As System.Windows.Forms.MenuItem)
            _copyMenuItem = value
        End Set
    End Property
    Private Property ViewMenuItem As System.Windows.Forms.MenuItem
        Get
            Return _viewMenuItem
        End Get
        Set(ByVal value As System.Windows.Forms.MenuItem)
            _viewMenuItem = value
        End Set
    End Property
    Private Property RefreshMenuItem As System.Windows.Forms.MenuItem
        Get
            Return _refreshMenuItem
        End Get
        Set(ByVal value As System.Windows.Forms.MenuItem)
            _refreshMenuItem = value
        End Set
    End Property
    Private Property ResetMenuItem As System.Windows.Forms.MenuItem
        Get
            Return _resetMenuItem
        End Get
        Set(ByVal value As System.Windows.Forms.MenuItem)
            _resetMenuItem = value
        End Set
    End Property
    Private Property StartMenuItem As System.Windows.Forms.MenuItem
        Get
            Return _startMenuItem
        End Get
        Set(ByVal value As System.Windows.Forms.MenuItem)
            _startMenuItem = value
        End Set
    End Property
    Private Property ToolsMenuItem As System.Windows.Forms.MenuItem
        Get
            Return _toolsMenuItem
        End Get
        Set(ByVal value As System.Windows.Forms.MenuItem)
            _toolsMenuItem = value
        End Set
    End Property
    Private Property HelpMenuItem As System.Windows.Forms.MenuItem
        Get
            Return _helpMenuItem
        End Get
        Set(ByVal value As System.Windows.Forms.MenuItem)
            _helpMenuItem = value
        End Set
    End Property
    Private Property AboutMenuItem As System.Windows.Forms.MenuItem
        Get
            Return _aboutMenuItem
        End Get
        Set(ByVal value As System.Windows.Forms.MenuItem)
            _aboutMenuItem = value
        End Set
    End Property
    Private Property SettingsMenuItem As System.Windows.Forms.MenuItem
        Get
            Return _settingsMenuItem
        End Get
        Set(ByVal value As System.Windows.Forms.MenuItem)
            _settingsMenuItem = value
        End Set
    End Property
    Private Property HelpTopicMenuItem As System.Windows.Forms.MenuItem
        Get
            Return _helpTopicMenuItem
        End Get
        Set(ByVal value As System.Windows.Forms.MenuItem)
            _helpTopicMenuItem = value
        End Set
    End Property
    Private Property HelpProvider As System.Windows.Forms.HelpProvider
        Get
            Return _helpProvider
        End Get
        Set(ByVal value As System.Windows.Forms.HelpProvider)
            _helpProvider = value
        End Set
    End Property
    Private Property ProgressBar As System.Windows.Forms.ProgressBar
        Get
            Return _progressBar
        End Get
        Set(ByVal value As System.Windows.Forms.ProgressBar)
            _progressBar = value
        End Set
    End Property
    Private Property saveResults As System.Windows.Forms.SaveFileDialog
        Get
            Return _saveDialog
        End Get
        Set(ByVal value As System.Windows.Forms.SaveFileDialog)
            _saveDialog = value
        End Set
    End Property
    Private Property timerPrintPages As System.Windows.Forms.Timer
        Get
            Return _refreshTimer
        End Get
        Set(ByVal value As System.Windows.Forms.Timer)
            _refreshTimer = value
        End Set
    End Property
    Private Property TextBox1 As System.Windows.Forms.TextBox
        Get
            Return _searchTextBox
        End Get
        Set(ByVal value As System.Windows.Forms.TextBox)
            _searchTextBox = value
        End Set
    End Property
    Private Property PictureBox1 As System.Windows.Forms.PictureBox
        Get
            Return _logoPictureBox
        End Get
        Set(ByVal value As System.Windows.Forms.PictureBox)
            _logoPictureBox = value
        End Set
    End Property
    Private Property FontDialog1 As System.Windows.Forms.FontDialog
        Get
            Return _fontDialog
        End Get
        Set(ByVal value As System.Windows.Forms.FontDialog)
            _fontDialog = value
        End Set
    End Property
    Private Property btnCancelDownload As System.Windows.Forms.Button
        Get
            Return _secondaryButton
        End Get
        Set(ByVal value As System.Windows.Forms.Button)
            _secondaryButton = value
        End Set
    End Property

    ' The designer's controls that the class does not declare.
    Friend lblKillNames, lblKillAmount As System.Windows.Forms.Label
    Friend FileSeparator1, FileSeparator2, FileSeparator3, FileSeparator4, IntegrationMenuItem, GoogleCalendarMenuItem, OutlookCalendarMenuItem, RemoteControlMenuItem As System.Windows.Forms.MenuItem
    Friend RemindersMenuItem, RemindersSoonMenuItem, RemindersTwoMonthsMenuItem, FileExtraMenuItem, RefreshClientsMenuItem, UndoRefreshMenuItem, SearchClientsMenuItem, EditSeparator1 As System.Windows.Forms.MenuItem
    Friend ViewHeadlinesMenuItem, ViewAllCallsMenuItem, ScreenfulMenuItem, ViewSeparator1, ViewSeparator2, ViewSeparator3, ViewSeparator4, ViewSeparator5, CancelMenuItem, AppointmentMenuItem As System.Windows.Forms.MenuItem
    Friend DeleteCallMenuItem, SortHeadlinesMenuItem, PriorityMenuItem, ExtrasMenuItem, ExtrasMenuItem1, ExtrasMenuItem2, ExtrasMenuItem3, ExtrasMenuItem4, ExtrasMenuItem5, ExtrasMenuItem6, ExtrasMenuItem7 As System.Windows.Forms.MenuItem
    Friend ExtrasSeparator1, ExtrasSeparator2, ExtrasSeparator3, ToolsMenuItem1, ToolsMenuItem2, ToolsMenuItem3, ToolsMenuItem4, ToolsMenuItem5, ToolsMenuItem6, ToolsMenuItem7, ToolsMenuItem8 As System.Windows.Forms.MenuItem
    Friend ToolsSeparator1, ToolsSeparator2, ToolsSeparator3, ToolsSeparator4 As System.Windows.Forms.MenuItem

    ' The controls the code reaches through its Get accessors and no designer creates.
    Private ReadOnly _viewOptionMenuItem1, _viewOptionMenuItem2, _viewOptionMenuItem3, _protectionMenuItem, _popupMenuItem, _optionalMenuItem, _updateMenuItem, _sendTextMessageMenuItem, _sendTextMessageMenuItem2, _renameMenuItem, _printMenuItem, _placeCallMenuItem, _placeCallMenuItem2, _phoneBookMenuItem, _modeMenuItem, _lookupMenuItem, _insertMenuItem, _detailsMenuItem, _deleteMenuItem, _clearMenuItem, _blockMenuItem As New System.Windows.Forms.MenuItem
    Private ReadOnly _primaryModeButton, _secondaryModeButton As New System.Windows.Forms.RadioButton
    Private ReadOnly _mgrOnlyCheck, _allHostsCheck As New System.Windows.Forms.CheckBox
    Private ReadOnly _numberLabel, _nameLabel, _trackerNameLabel As New System.Windows.Forms.Label
    Private ReadOnly _notesTextBox As New System.Windows.Forms.TextBox
    Private ReadOnly _highlightBox As New System.Windows.Forms.PictureBox
    Private ReadOnly _mainList As New System.Windows.Forms.ListBox
    Private ReadOnly _backPanel As New System.Windows.Forms.Panel

    Private Function GetDataGrid() As System.Windows.Forms.DataGrid
        Return _dataGrid
    End Function
    Private Function GetSearchTextBox() As System.Windows.Forms.TextBox
        Return _searchTextBox
    End Function
    Private Function GetHeaderLabel() As System.Windows.Forms.Label
        Return _headerLabel
    End Function
    Private Function GetStartMenuItem() As System.Windows.Forms.MenuItem
        Return _startMenuItem
    End Function
    Private Function GetSettingsMenuItem() As System.Windows.Forms.MenuItem
        Return _settingsMenuItem
    End Function
    Private Function GetRefreshMenuItem() As System.Windows.Forms.MenuItem
        Return _refreshMenuItem
    End Function
    Private Function GetEditMenuItem() As System.Windows.Forms.MenuItem
        Return _editMenuItem
    End Function
    Private Function GetCopyMenuItem() As System.Windows.Forms.MenuItem
        Return _copyMenuItem
    End Function
    Private Function GetHistoryMenuItem() As System.Windows.Forms.MenuItem
        Return _historyMenuItem
    End Function
    Private Function GetExportMenuItem() As System.Windows.Forms.MenuItem
        Return _exportMenuItem
    End Function
    Private Function GetHelpProvider() As System.Windows.Forms.HelpProvider
        Return _helpProvider
    End Function
    Private Function GetViewOptionMenuItem1() As System.Windows.Forms.MenuItem
        Return _viewOptionMenuItem1
    End Function
    Private Function GetViewOptionMenuItem2() As System.Windows.Forms.MenuItem
        Return _viewOptionMenuItem2
    End Function
    Private Function GetViewOptionMenuItem3() As System.Windows.Forms.MenuItem
        Return _viewOptionMenuItem3
    End Function
    Private Function GetProtectionMenuItem() As System.Windows.Forms.MenuItem
        Return _protectionMenuItem
    End Function
    Private Function GetPopupMenuItem() As System.Windows.Forms.MenuItem
        Return _popupMenuItem
    End Function
    Private Function GetOptionalMenuItem() As System.Windows.Forms.MenuItem
        Return _optionalMenuItem
    End Function
    Private Function GetUpdateMenuItem() As System.Windows.Forms.MenuItem
        Return _updateMenuItem
    End Function
    Private Function GetSendTextMessageMenuItem() As System.Windows.Forms.MenuItem
        Return _sendTextMessageMenuItem
    End Function
    Private Function GetSendTextMessageMenuItem2() As System.Windows.Forms.MenuItem
        Return _sendTextMessageMenuItem2
    End Function
    Private Function GetRenameMenuItem() As System.Windows.Forms.MenuItem
        Return _renameMenuItem
    End Function
    Private Function GetPrintMenuItem() As System.Windows.Forms.MenuItem
        Return _printMenuItem
    End Function
    Private Function GetPlaceCallMenuItem() As System.Windows.Forms.MenuItem
        Return _placeCallMenuItem
    End Function
    Private Function GetPlaceCallMenuItem2() As System.Windows.Forms.MenuItem
        Return _placeCallMenuItem2
    End Function
    Private Function GetPhoneBookMenuItem() As System.Windows.Forms.MenuItem
        Return _phoneBookMenuItem
    End Function
    Private Function GetModeMenuItem() As System.Windows.Forms.MenuItem
        Return _modeMenuItem
    End Function
    Private Function GetLookupMenuItem() As System.Windows.Forms.MenuItem
        Return _lookupMenuItem
    End Function
    Private Function GetInsertMenuItem() As System.Windows.Forms.MenuItem
        Return _insertMenuItem
    End Function
    Private Function GetDetailsMenuItem() As System.Windows.Forms.MenuItem
        Return _detailsMenuItem
    End Function
    Private Function GetDeleteMenuItem() As System.Windows.Forms.MenuItem
        Return _deleteMenuItem
    End Function
    Private Function GetClearMenuItem() As System.Windows.Forms.MenuItem
        Return _clearMenuItem
    End Function
    Private Function GetBlockMenuItem() As System.Windows.Forms.MenuItem
        Return _blockMenuItem
    End Function
    Private Function GetPrimaryModeButton() As System.Windows.Forms.RadioButton
        Return _primaryModeButton
    End Function
    Private Function GetSecondaryModeButton() As System.Windows.Forms.RadioButton
        Return _secondaryModeButton
    End Function
    Private Function GetMgrOnlyCheck() As System.Windows.Forms.CheckBox
        Return _mgrOnlyCheck
    End Function
    Private Function GetAllHostsCheck() As System.Windows.Forms.CheckBox
        Return _allHostsCheck
    End Function
    Private Function GetNumberLabel() As System.Windows.Forms.Label
        Return _numberLabel
    End Function
    Private Function GetNameLabel() As System.Windows.Forms.Label
        Return _nameLabel
    End Function
    Private Function GetTrackerNameLabel() As System.Windows.Forms.Label
        Return _trackerNameLabel
    End Function
    Private Function GetNotesTextBox() As System.Windows.Forms.TextBox
        Return _notesTextBox
    End Function
    Private Function GetHighlightBox() As System.Windows.Forms.PictureBox
        Return _highlightBox
    End Function
    Private Function GetMainList() As System.Windows.Forms.ListBox
        Return _mainList
    End Function
    Private Function GetBackPanel() As System.Windows.Forms.Panel
        Return _backPanel
    End Function

    Private Function SelectedCell(ByVal column As Integer) As String
        Return CStr(GetDataGrid().Item(GetDataGrid().CurrentRowIndex, column))
    End Function

    ''' <summary>Reads the list from the database into the grid.</summary>
    Private Sub LoadDataGridView()
        _dbConnection = New System.Data.OleDb.OleDbConnection(_connectionString)
        _dataAdapter = New System.Data.OleDb.OleDbDataAdapter(_selectQuery, _dbConnection)
        _dataSet = New DataSet
        _dataAdapter.Fill(_dataSet, _tableName)
        _dataView = _dataSet.Tables(_tableName).DefaultView
        GetDataGrid().DataSource = _dataView
    End Sub

    ''' <summary>Reloads the list and shows the rows of the name (column 3) or number (column 5) filter.</summary>
    Private Sub RefreshMain()
        LoadDataGridView()
        Dim columns = _dataView.Table.Columns
        If AppUtilities.NameFilter.Length > 0 Then _dataView.RowFilter = "[" & columns(3).ColumnName & "] LIKE '%" & AppUtilities.NameFilter.Replace("'", "''") & "%'"
        If AppUtilities.NumberFilter.Length > 0 Then _dataView.RowFilter = "[" & columns(5).ColumnName & "] = '" & AppUtilities.NumberFilter.Replace("'", "''") & "'"
    End Sub

    Private Sub New_Data_Added()
        RefreshMain()
    End Sub

    Private Sub getSearchOptions()
        GetMgrOnlyCheck().Checked = AppUtilities.IncludeAllCalls
        GetAllHostsCheck().Checked = AppUtilities.IncludeAllLines
    End Sub

    Private Sub UpdateTopMenus()
        For Each item As System.Windows.Forms.MenuItem In MainMenu.MenuItems
            item.Enabled = Not AppUtilities.IsMenuLocked
        Next
    End Sub

    Private Sub SetMinimumFormSize(ByVal form As Form, ByVal width As Long, ByVal height As Long)
        form.MinimumSize = New Size(CInt(width) + form.Width - form.ClientSize.Width, CInt(height) + form.Height - form.ClientSize.Height)
    End Sub

    Private Sub OnGridMouseClick(ByVal sender As Object, ByVal e As MouseEventArgs)
        If e.Button = MouseButtons.Right Then
            UpdateContextMenu()
            GridContextMenu.Show(GetDataGrid(), e.Location)
        End If
    End Sub

    ' The two buttons: close the list, cancel the download.
    Private Sub igk()
        Close()
    End Sub

    Private Sub igm()
        AppUtilities.IsStopRequested = True
    End Sub

    ' The actions of the grid's shortcut menu; the menu commands run the same actions.
    Private Sub ShowDetails()
        OpenSelectedRow()
    End Sub

    Private Sub ShowPopup()
        MsgBox(SelectedCell(3) & vbCrLf & SelectedCell(5), MsgBoxStyle.Information, Text)
    End Sub

    Private Sub PlaceCall()
        Process.Start("tel:" & SelectedCell(5))
    End Sub

    Private Sub SendTextMessage()
        Process.Start("sms:" & SelectedCell(5))
    End Sub

    Private Sub LookupCaller()
        AppUtilities.PrimaryNumber = SelectedCell(5)
        AppUtilities.RunLookup()
    End Sub

    Private Sub EditEntry()
        Dim name As String = InputBox(String.Empty, Text, SelectedCell(3))
        If name.Length > 0 Then RecordStore.UpdateDescription(SelectedCell(5), name) : LoadDataGridView()
    End Sub

    Private Sub DeleteEntry()
        If RecordStore.TryRemoveEntry(SelectedCell(5)) Then LoadDataGridView()
    End Sub

    Private Sub BlockCaller()
        RecordStore.UpdateEnabledFlag(SelectedCell(5), False)
        LoadDataGridView()
    End Sub

    Private Sub ExportEntry()
        If _saveDialog.ShowDialog() = DialogResult.OK Then RecordStore.ExportToFile(_saveDialog.FileName)
    End Sub

    Private Sub PrintEntry()
        Using document As New Printing.PrintDocument
            AddHandler document.PrintPage, Sub(s, page) Call New GridPrinter(page.Graphics, page.MarginBounds.Top, page.MarginBounds.Bottom).PrintGridPage(GetDataGrid(), Font, Font, 0, 1)
            document.Print()
        End Using
    End Sub

    Private Sub AddToPhoneBook()
        Dim r As AppUtilities.ChannelRecord = RecordStore.FetchRecord(SelectedCell(5))
        RecordStore.SaveRecord(SelectedCell(5), r.Category, r.FormattedPhone, SelectedCell(3), r.Title, r.Picture, r.Flagged, r.FlagText, r.DoNotCall, r.Notes, r.Details, r.Reminder, String.Empty, False)
    End Sub

    Private Sub ShowHistory()
        LoadSelectedRow()
    End Sub

    Private Sub ShowSettings()
        ShowOptionsDialog(Me, EventArgs.Empty)
    End Sub

    Private Sub ShowNotes()
        MsgBox(RecordStore.FetchRecord(SelectedCell(5)).Notes, MsgBoxStyle.Information, SelectedCell(3))
    End Sub

    Private Sub RefreshView()
        RefreshMain()
    End Sub

    Private Sub ActivateProduct()
        ActiveMenuItem.PerformClick()
    End Sub

    Private Sub CopyEntry()
        Clipboard.SetText(SelectedCell(3) & vbTab & SelectedCell(5))
    End Sub

    Private Sub MenuCommand1()
        ShowDetails()
    End Sub
    Private Sub MenuCommand2()
        ShowPopup()
    End Sub
    Private Sub MenuCommand3()
        PlaceCall()
    End Sub
    Private Sub MenuCommand4()
        SendTextMessage()
    End Sub
    Private Sub MenuCommand5()
        LookupCaller()
    End Sub
    Private Sub MenuCommand6()
        EditEntry()
    End Sub
    Private Sub MenuCommand7()
        DeleteEntry()
    End Sub
    Private Sub MenuCommand8()
        BlockCaller()
    End Sub
    Private Sub MenuCommand9()
        ExportEntry()
    End Sub
    Private Sub MenuCommand10()
        PrintEntry()
    End Sub
    Private Sub MenuCommand11()
        AddToPhoneBook()
    End Sub
    Private Sub MenuCommand12()
        ShowHistory()
    End Sub
    Private Sub MenuCommand13()
        ShowSettings()
    End Sub
    Private Sub MenuCommand14()
        ShowNotes()
    End Sub
    Private Sub MenuCommand15()
        RefreshView()
    End Sub

End Class

''' <summary>The grid's view state; the form keeps one and sets nothing on it.</summary>
Friend NotInheritable Class ViewState
End Class

' The helper modules' members that MainForm3 calls.
Partial Friend Module ConfigGuard
    Friend Sub ShowDetails(ByVal number As String, ByVal name As String)
        Dim record As AppUtilities.ChannelRecord = RecordStore.FetchRecord(number)
        MsgBox(record.FormattedPhone & vbCrLf & record.Details & vbCrLf & record.Notes, MsgBoxStyle.Information, name)
    End Sub
End Module

Partial Friend Module ApplicationHost
    Friend Sub ProcessPending()
        Prepare()
    End Sub
End Module

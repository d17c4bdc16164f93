' Hosts a record grid backed by a declared OLE DB connection, adapter and data set, and reacts to
' flags that other code sets on the shared AppUtilities state. Each time the window gains focus,
' the Activated handler turns a finished backup into saved preferences and a grid refresh, then
' re-syncs the connect and resume menu items. F1 and the help-topic menu route to the Help system,
' and a grid click starts the refresh timer. Each event handler catches its own exceptions and
' passes them to WriteLog with the failing method's name, so none reaches the message loop.
Imports System.ComponentModel
Imports System.Data
Imports System.Threading

Partial Public NotInheritable Class MainForm3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Releases the designer container only when disposing is True, meaning the call came from
    ''' Dispose and not from a finalizer, and always hands on to the base Form.
    ''' </summary>
    Protected Overrides Sub Dispose( _
                        ByVal disposing As Boolean)
        Try
            If disposing Then
                ' The container can be Nothing if the designer created no components that need it.
                If Not (_components Is Nothing) Then
                    _components.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        Catch ex As Exception
            ' The error is logged and swallowed, so a failure while disposing does not stop the
            ' form from closing.
            WriteLog(ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
    End Sub
#Region " Windows Form Designer generated code "
    ''' <summary>
    ''' Owns the designer-created components that the Dispose override releases.
    ''' </summary>
    Private _components As System.ComponentModel.IContainer
    Friend WithEvents _actionButton As System.Windows.Forms.Button
    Friend WithEvents _dataGrid As System.Windows.Forms.DataGrid
    Friend WithEvents _headerLabel As System.Windows.Forms.Label
    Friend WithEvents _footerLabel As System.Windows.Forms.Label
    Friend WithEvents _mainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents _fileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _openMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _saveMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _exitMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _editMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _copyMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _viewMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _refreshMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _noticeLabel As System.Windows.Forms.Label
    Friend WithEvents _helpMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _aboutMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _settingsMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _helpTopicMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _helpProvider As System.Windows.Forms.HelpProvider
    Public WithEvents ActiveMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _resetMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _optionsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _progressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents _startMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _stopMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _pauseMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _resumeMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _exportMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _importMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _connectMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _disconnectMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _filterMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _sortMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _saveDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents _zoomMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _zoomInMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _zoomOutMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _fontMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _boldMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _italicMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _underlineMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _alignLeftMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _alignCenterMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _alignRightMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _wrapMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _undoMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _redoMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _cutMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _pasteMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _selectAllMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _findMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _refreshTimer As System.Windows.Forms.Timer
    Friend WithEvents _tabMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _windowMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _languageMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _themeMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _logMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _debugMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _toolsMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _statusLabel As System.Windows.Forms.Label
    Friend WithEvents _hintLabel As System.Windows.Forms.Label
    Friend WithEvents _recentMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _pageMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _printPreviewMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _pageSetupMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _closeMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _searchTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _logoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents _undoAllMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _backMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _forwardMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _homeMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _bookmarkMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _historyMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _favoritesMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _tagMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _commentMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _shareMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _printAllMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _profileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _accountMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _fontDialog As System.Windows.Forms.FontDialog
    Friend WithEvents _colorMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _secondaryButton As System.Windows.Forms.Button
    Friend WithEvents _extraMenuItem As System.Windows.Forms.MenuItem
#End Region
#Region " Me Initialized "
    ''' <summary>
    ''' InitializeComponent must run first, because every control field is Nothing until it builds
    ''' them.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.
        _isInitializing = False
        Me.Text = StringDecoder.Decode(-98555222)
    End Sub
    ''' <summary>
    ''' Both flags start True, and _isInitializing is cleared only after InitializeComponent
    ''' returns, so it stays True while the designer code runs.
    ''' </summary>
    Dim _isInitializing As Boolean = True : Dim _isLoaded As Boolean = True
#End Region
#Region " Declarations "
    'Dim mdb file declarations
    Dim _dataSet As System.Data.DataSet
    Dim _dbConnection As System.Data.OleDb.OleDbConnection
    Dim _dataAdapter As System.Data.OleDb.OleDbDataAdapter
    'Data Grid Declarations
    Dim _gridTableStyle As DataGridTableStyle
    ''' <summary>
    ''' Field initializers run before the constructor body, so AppUtilities.DatabasePath must
    ''' already be set when the form is created.
    ''' </summary>
    Dim _connectionString As String = StringDecoder.Decode(-98541224) & AppUtilities.DatabasePath
    Dim _selectQuery As String = StringDecoder.Decode(-98554900)
    Dim _tableName As String = StringDecoder.Decode(-98555156)
    Dim _layoutName As String = StringDecoder.Decode(-98541270)
    ''' <summary>
    ''' Fourteen width slots, one per grid column, where the number in the name matches the column's
    ''' position.
    ''' </summary>
    Dim GridColumnWidth0 As Integer
    Dim GridColumnWidth1 As Integer
    Dim GridColumnWidth2 As Integer
    Dim GridColumnWidth3 As Integer
    Dim GridColumnWidth4 As Integer
    Dim GridColumnWidth5 As Integer
    Dim GridColumnWidth6 As Integer
    Dim GridColumnWidth7 As Integer
    Dim GridColumnWidth8 As Integer
    Dim GridColumnWidth9 As Integer
    Dim GridColumnWidth10 As Integer
    Dim GridColumnWidth11 As Integer
    Dim GridColumnWidth12 As Integer
    Dim GridColumnWidth13 As Integer
    ''' <summary>
    ''' Default widths for the same fourteen columns; the defaults for columns 0, 6 and 8 are zero,
    ''' and the other eleven add up to 1145 pixels.
    ''' </summary>
    Dim SavedColumnWidth0 As Integer = 0
    Dim SavedColumnWidth1 As Integer = 85
    Dim SavedColumnWidth2 As Integer = 85
    Dim SavedColumnWidth3 As Integer = 170
    Dim SavedColumnWidth4 As Integer = 125
    Dim SavedColumnWidth5 As Integer = 125
    Dim SavedColumnWidth6 As Integer = 0
    Dim SavedColumnWidth7 As Integer = 110
    Dim SavedColumnWidth8 As Integer = 0
    Dim SavedColumnWidth9 As Integer = 95
    Dim SavedColumnWidth10 As Integer = 90
    Dim SavedColumnWidth11 As Integer = 80
    Dim SavedColumnWidth12 As Integer = 80
    Dim SavedColumnWidth13 As Integer = 100
    Dim _isSorted As Boolean = False
    Dim _isFiltering As Boolean = False
    Dim _isReady As Boolean = True
    ''' <summary>
    ''' Created with the form instance, so each MainForm3 gets its own menu.
    ''' </summary>
    Dim GridContextMenu As ContextMenuStrip = New ContextMenuStrip
    Dim _dataView As DataView
    Dim _currencyManager As CurrencyManager
    Dim _viewState As ViewState
    Dim _isClosing As Boolean = False
    Dim NeedsSaveNotice As Boolean
    ''' <summary>
    ''' Holds New_Data_Added as a MethodInvoker, the delegate shape that Control.Invoke and
    ''' BeginInvoke accept for running a parameterless method on the UI thread.
    ''' </summary>
    Dim _refreshInvoker As MethodInvoker = AddressOf New_Data_Added
    Dim _retryCount As Integer
    Dim _maxRetries As Integer
    ''' <summary>
    ''' A VB array bound gives the upper index, so this holds two entries, 0 and 1.
    ''' </summary>
    Dim _columnWidths(1) As Integer
    Friend _isDirty As Boolean = False
    Dim _isSaving As Boolean
    Dim _isLoading As Boolean
    Dim _zoomLevel As Integer = 1
    Dim _lineCount As Integer
    Dim _scaleFactor As Single
    ''' <summary>
    ''' Created here rather than in InitializeComponent, so it is not placed in _components and the
    ''' Dispose override does not release it.
    ''' </summary>
    Friend WithEvents _autoSaveTimer As System.Windows.Forms.Timer = New System.Windows.Forms.Timer
    Dim GridFont As Font
    Dim LastGridFont As Font
    Dim GridFontSize As Single
    ''' <summary>
    ''' Bounds 6 and 0 give 7 rows by 1 column, so valid indices run from (0,0) to (6,0).
    ''' </summary>
    Dim _gridCells As String(,) = New String(6, 0) {}
    Dim SavedClientWidth As Long
    Dim SavedClientHeight As Long
    ''' <summary>
    ''' Wraps ApplyTheme in the same delegate shape as _refreshInvoker.
    ''' </summary>
    Dim _initInvoker As MethodInvoker = AddressOf ApplyTheme
    Dim _isEditing As Boolean = False : Dim _currentText As String = String.Empty : Dim _copyText As String = String.Empty
#End Region

    ''' <summary>
    ''' Skipped entirely once _isClosing is set, so a closing form neither saves preferences nor
    ''' refreshes.
    ''' </summary>
    Private Sub OnFormActivated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        If Not _isClosing Then
            If AppUtilities.IsBackupMade Then
                ' Preferences are saved before the flags change. Setting SecondaryReady then makes
                ' the block below refresh the grid in this same activation.
                SaveAllPreferences()
                AppUtilities.IsBackupMade = False
                AppUtilities.SecondaryReady = True
            End If
            Try
                If AppUtilities.SecondaryReady Then
                    ' Cleared before the refresh, so later activations do not repeat it unless
                    ' some other code sets the flag again.
                    AppUtilities.SecondaryReady = False
                    New_Data_Added()
                    ' Briefly making the form topmost brings it to the front. DoEvents lets that
                    ' z-order change be processed before topmost is turned off, so the form does
                    ' not stay above other windows.
                    TopMost = True
                    Application.DoEvents()
                    TopMost = False
                    Application.DoEvents()
                End If
                ' While the menu is locked, the connect item keeps whatever state it already has.
                If Not AppUtilities.IsMenuLocked Then
                    _connectMenuItem.Enabled = AppUtilities.IsMenuEnabled
                End If
                ' Re-read on every activation, so a change to ShouldRetry made elsewhere shows up
                ' when the user returns to this window.
                _resumeMenuItem.Enabled = AppUtilities.ShouldRetry
                ' Counts only activations that reach this point, that is, while not closing and
                ' with no exception thrown earlier in the block.
                AppUtilities.ActivationCount += 1
            Catch ex As Exception
                WriteLog(ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The form's KeyDown receives keys pressed inside child controls only when KeyPreview is True.
    ''' </summary>
    Private Sub OnFormKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                ' Opens whatever file HelpNamespace currently names, which becomes LocalFilePath
                ' once the help-topic menu has succeeded.
                Help.ShowHelp(Me, _helpProvider.HelpNamespace)
            End If
        Catch ex As Exception
            WriteLog(ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
            ' After logging, version info is shown in place of the help that failed to open.
            ShowVersionInfo()
        End Try
    End Sub

    Private Sub OnDataGridClick(ByVal sender As Object, ByVal e As EventArgs) Handles _dataGrid.Click
        Try
            ' Clicking anywhere in the grid starts the refresh timer; its interval and Tick
            ' handling are set elsewhere.
            _refreshTimer.Start()
        Catch ex As Exception
            WriteLog(ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
    End Sub

    Private Sub OnHelpTopicClick(ByVal sender As Object, ByVal e As EventArgs) Handles _helpTopicMenuItem.Click
        Try
            ' Help opens only when DownloadUpdateIfConfirmed returns True. A False result leaves
            ' HelpNamespace unchanged and shows nothing.
            If DownloadUpdateIfConfirmed() Then
                ' Repointing the shared help provider here also changes what a later F1 press
                ' opens.
                _helpProvider.HelpNamespace = LocalFilePath
                ' HelpNavigator.Find with an empty keyword opens the help file at its search page
                ' rather than at a specific topic.
                Help.ShowHelp(Me, _helpProvider.HelpNamespace, HelpNavigator.Find, String.Empty)
            End If
        Catch ex As Exception
            WriteLog(ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
            ShowVersionInfo()
        End Try
    End Sub
End Class

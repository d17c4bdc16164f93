' Restores and saves the viewer's remembered settings, builds its menus during load, and jumps to
' a pending record when the form is activated. The load handler captures the designer client size
' and scales the controls before applying the saved window size. It then calls LoadPreferences and
' RefreshGrid, sets menu states, and builds the grid context menu. LoadPreferences and
' SavePreferences read and write the same decoded keys, so the two lists must stay in step.
' OnActivated consumes AppUtilities.PendingKey and PrimaryReady once each, and may temporarily
' turn on all four Show flags, keeping their earlier values in the _savedOption fields.
Option Strict Off
Option Explicit On

Partial Public NotInheritable Class FontViewerForm
    Inherits System.Windows.Forms.Form

    ' Statuses for menu
    Private ViewMode As String
    Private IsEditing As Boolean
    ''' <summary>
    ''' Cleared at the end of the first block of the load handler, after the grid and menus have
    ''' been set up.
    ''' </summary>
    Private _isBusy As Boolean
    Private ShowCodes As Boolean
    Private ShowDates As Boolean
    Private ShowStatus As Boolean
    Private ShowNotes As Boolean
    ' Column widths
    Private FirstColumnWidth As Integer
    Private SecondColumnWidth As Integer
    Private ThirdColumnWidth As Integer
    Private FourthColumnWidth As Integer
    Private FifthColumnWidth As Integer
    Private SixthColumnWidth As Integer
    Private SeventhColumnWidth As Integer
    Private EighthColumnWidth As Integer
    Private _rowIndex As Integer
    Private _defaultColumnWidth0 As Integer
    Private _defaultColumnWidth1 As Integer
    Private _defaultColumnWidth2 As Integer
    Private _defaultColumnWidth3 As Integer
    Private _defaultColumnWidth4 As Integer
    Private _defaultColumnWidth5 As Integer
    Private _defaultColumnWidth6 As Integer
    Private _defaultColumnWidth7 As Integer
    Private KeyColumnIndex As Integer ' idx of datacolumn for a fresh fetch of datagrid data
    Private _gridContextMenu As System.Windows.Forms.ContextMenuStrip
    ''' <summary>
    ''' Filled only by OnActivated, just before it forces all four Show flags to True;
    ''' _pendingRestore is set True at the same time.
    ''' </summary>
    Private _savedOptionOne As Boolean ' Save of preceeding vars
    Private _savedOptionTwo As Boolean
    Private _savedOptionThree As Boolean
    Private _savedOptionFour As Boolean
    Private _pendingRestore As Boolean
    Private IsSelecting As Boolean ' When True Activated exits immediately
    ' For managing screen updates
    Private _refreshDelegate As System.Windows.Forms.MethodInvoker

    ' Objects holding font data
    ' Client size
    Private _clientWidth As Long
    Private _clientHeight As Long

    ' Sets variables to remembered settings
    Private Sub LoadPreferences()
        Try

            Me.Location = WindowLayout.LoadWindowPosition(Me.Name)
            Me.ViewMode = CStr(GetPreference(StringDecoder.Decode(-98539202), ViewMode))
            Me.FirstColumnWidth = CInt(GetPreference(StringDecoder.Decode(-98539221), _defaultColumnWidth0))
            Me.SecondColumnWidth = CInt(GetPreference(StringDecoder.Decode(-98539048), _defaultColumnWidth1))
            Me.ThirdColumnWidth = CInt(GetPreference(StringDecoder.Decode(-98539059), _defaultColumnWidth2))
            Me.FourthColumnWidth = CInt(GetPreference(StringDecoder.Decode(-98539022), _defaultColumnWidth3))
            Me.FifthColumnWidth = CInt(GetPreference(StringDecoder.Decode(-98539033), _defaultColumnWidth4))
            Me.SixthColumnWidth = CInt(GetPreference(StringDecoder.Decode(-98539116), _defaultColumnWidth5))
            Me.SeventhColumnWidth = CInt(GetPreference(StringDecoder.Decode(-98539111), _defaultColumnWidth6))
            Me.EighthColumnWidth = CInt(GetPreference(StringDecoder.Decode(-98539122), _defaultColumnWidth7))
            Me._rowIndex = 0
            ' The two font menu items are kept opposite, so only the default item's state needs
            ' saving.
            GetDefaultFontItem().Checked = CBool(GetPreference(StringDecoder.Decode(-98539085), True))
            GetChooseFontItem().Checked = Not GetDefaultFontItem().Checked

            ' Set Grid font and colors
            Me._baseFont = CType(GetPreference(StringDecoder.Decode(-98539436), GetRecordGrid().Font), System.Drawing.Font)
            Me._currentFontSize = CSng(GetPreference(StringDecoder.Decode(-98539448), GetRecordGrid().Font.Size))
            AppUtilities.GridForeColor = CType(GetPreference(StringDecoder.Decode(-98539416), AppUtilities.GridForeColor), System.Drawing.Color)
            AppUtilities.GridBackColor = CType(GetPreference(StringDecoder.Decode(-98539511), AppUtilities.GridBackColor), System.Drawing.Color)
            AppUtilities.SelectionForeColor = CType(GetPreference(StringDecoder.Decode(-98530219), AppUtilities.SelectionForeColor), System.Drawing.Color)
            AppUtilities.SelectionBackColor = CType(GetPreference(StringDecoder.Decode(-98530186), AppUtilities.SelectionBackColor), System.Drawing.Color)
            AppUtilities.PanelBackColor = CType(GetPreference(StringDecoder.Decode(-98530281), AppUtilities.PanelBackColor), System.Drawing.Color)
            Me.ShowCodes = CBool(GetPreference(StringDecoder.Decode(-98539478), ShowCodes))
            Me.ShowDates = CBool(GetPreference(StringDecoder.Decode(-98539313), ShowDates))
            Me.ShowStatus = CBool(GetPreference(StringDecoder.Decode(-98539282), ShowStatus))
            Me.ShowNotes = CBool(GetPreference(StringDecoder.Decode(-98539390), ShowNotes))

            ' The sample controls and the back panel show the colours just loaded into
            ' AppUtilities.
            Me.GetForeColorSample().ForeColor = AppUtilities.GridForeColor
            Me.GetForeColorSample().BackColor = AppUtilities.GridBackColor
            Me.GetHeaderSample().ForeColor = AppUtilities.SelectionForeColor
            Me.GetHeaderSample().BackColor = AppUtilities.SelectionBackColor
            Me.GetBackPanel().BackColor = AppUtilities.PanelBackColor

        Catch exc As Exception
            ' The log line joins the error prefix, the name of the method that threw, and the
            ' exception message.
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & exc.TargetSite.Name & StringDecoder.Decode(-98506715) & exc.Message, True, False)
        End Try
    End Sub

    ' Saves the current settings when it closes
    Private Sub SavePreferences()
        If AppUtilities.IsAutoEditMode = False Then
            Try

                Me.FirstColumnWidth = Me.GetRecordGrid().TableStyles(0).GridColumnStyles(0).Width
                Me.SecondColumnWidth = Me.GetRecordGrid().TableStyles(0).GridColumnStyles(1).Width
                Me.ThirdColumnWidth = Me.GetRecordGrid().TableStyles(0).GridColumnStyles(2).Width
                Me.FourthColumnWidth = Me.GetRecordGrid().TableStyles(0).GridColumnStyles(3).Width
                Me.FifthColumnWidth = Me.GetRecordGrid().TableStyles(0).GridColumnStyles(4).Width
                Me.SixthColumnWidth = Me.GetRecordGrid().TableStyles(0).GridColumnStyles(5).Width
                Me.SeventhColumnWidth = Me.GetRecordGrid().TableStyles(0).GridColumnStyles(6).Width
                Me.EighthColumnWidth = Me.GetRecordGrid().TableStyles(0).GridColumnStyles(7).Width
                Me._rowIndex = 0

                SetPreference(StringDecoder.Decode(-98539202), Me.ViewMode, True)
                SetPreference(StringDecoder.Decode(-98539221), Me.FirstColumnWidth, True)
                SetPreference(StringDecoder.Decode(-98539048), Me.SecondColumnWidth, True)
                SetPreference(StringDecoder.Decode(-98539059), Me.ThirdColumnWidth, True)
                SetPreference(StringDecoder.Decode(-98539022), Me.FourthColumnWidth, True)
                SetPreference(StringDecoder.Decode(-98539033), Me.FifthColumnWidth, True)
                SetPreference(StringDecoder.Decode(-98539116), Me.SixthColumnWidth, True)
                SetPreference(StringDecoder.Decode(-98539111), Me.SeventhColumnWidth, True)
                SetPreference(StringDecoder.Decode(-98539122), Me.EighthColumnWidth, True)

                ' Only the default font item is stored; the choose-font item is derived from it on
                ' load.
                SetPreference(StringDecoder.Decode(-98539085), Me.GetDefaultFontItem().Checked, True)

                SetPreference(StringDecoder.Decode(-98539436), Me._baseFont, True)
                SetPreference(StringDecoder.Decode(-98539448), Me._currentFontSize, True)

                SetPreference(StringDecoder.Decode(-98539478), Me.ShowCodes, True)
                SetPreference(StringDecoder.Decode(-98539313), Me.ShowDates, True)
                SetPreference(StringDecoder.Decode(-98539282), Me.ShowStatus, True)
                SetPreference(StringDecoder.Decode(-98539390), Me.ShowNotes, True)


                SetPreference(StringDecoder.Decode(-98539355) & Me.Name, Me.Size, True)
                WindowLayout.SaveWindowPosition(Me.Name, Me.Location)

            Catch exc As Exception
                AppUtilities.WriteLog(AppUtilities.ErrorPrefix & exc.TargetSite.Name & StringDecoder.Decode(-98506715) & exc.Message, True, False)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Order matters here. Scaling uses the captured client size before the saved size is applied,
    ''' and preferences are loaded before the view mode check and RefreshGrid use them.
    ''' </summary>
    Private Sub HandleFormLoad(ByVal sender As Object, ByVal e As System.EventArgs)
        Try


            AppUtilities.AutomationFactory.CurrentForm = Me


            GetHelpProvider().HelpNamespace = AppUtilities.LocalFilePath

            ' In auto-edit mode the form stays minimized, because OnActivated edits the pending
            ' record and may close the form.
            If AppUtilities.IsAutoEditMode = True Then Me.WindowState = System.Windows.Forms.FormWindowState.Minimized

            Try

                _clientWidth = Me.ClientSize.Width
                _clientHeight = Me.ClientSize.Height
                ' Keeps the grid's font before LoadPreferences can replace _baseFont.
                _defaultFont = GetRecordGrid().Font

                ' Set size & Location
                Me.ScaleControls(Me, _clientWidth, _clientHeight)
                Me.Size = CType(GetPreference(StringDecoder.Decode(-98539355) & Me.Name, Me.Size), System.Drawing.Size)

            Catch exc As Exception
                AppUtilities.WriteLog(AppUtilities.ErrorPrefix & exc.TargetSite.Name & StringDecoder.Decode(-98506715) & exc.Message, True, False)
            End Try

            LoadPreferences()
            ' The view mode item is checked only when the loaded ViewMode equals one particular
            ' decoded value.
            GetViewModeItem().Checked = (Me.ViewMode = StringDecoder.Decode(-98539351))
            RefreshGrid()

            ' Sets Tele state if recordings being made or answered require it
            PrimaryMenuItem.Enabled = AppUtilities.IsTelephonyEnabled AndAlso (Not AppUtilities.IsFaulted OrElse AppUtilities.AllowWhileFaulted)
            ' The label changes in upgrade mode. The context menu built below reuses this text.
            If AppUtilities.IsUpgradeMode Then PrimaryMenuItem.Text = StringDecoder.Decode(-98537636)

            GetChangesMenuItem().Enabled = Not AppUtilities.IsReadOnlyMode

            Me._isBusy = False

            ApplyLayout()

        Catch exc As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & exc.TargetSite.Name & StringDecoder.Decode(-98506715) & exc.Message, True, False)
        End Try


        ' A separate Try, so the context menu and focus are still set up even if the first block
        ' failed and was logged.
        Try

            ' Hide change view items when locked down
            If AppUtilities.IsLockedDown Then ' Locked Down 
                GetChangesMenuItem().Visible = False
                GetChangesButton().Enabled = False
                GetChangesButton().Visible = False
            End If

            ' The recordings item gets another label if any one of the three flags is set.
            If AppUtilities.IsPrefixedNumberMode Or AppUtilities.IsExtendedDialingEnabled Or AppUtilities.HasImportData Then GetRecordingsItem().Text = StringDecoder.Decode(-98537662)

            ResetEditor()
            AddHandler GetRecordGrid().MouseDown, AddressOf HandleGridMouseDown

            ' Context menu entries reuse the main menu item texts. Entries with decoded text and
            ' no handler are placed between the groups.
            _gridContextMenu.Items.Add(GetAddItem().Text, Nothing, AddressOf AddRecord)
            _gridContextMenu.Items.Add(GetEditItem().Text, Nothing, AddressOf EditRecord)
            _gridContextMenu.Items.Add(GetSelectItem().Text, Nothing, AddressOf ApplySelection)
            ' Telephony entries are added only when telephony is enabled, so the menu's item count
            ' differs between the two cases.
            If AppUtilities.IsTelephonyEnabled Then
                _gridContextMenu.Items.Add(StringDecoder.Decode(-98502160))
                _gridContextMenu.Items.Add(PrimaryMenuItem.Text, Nothing, AddressOf ProcessPendingRequests)
            End If
            _gridContextMenu.Items.Add(StringDecoder.Decode(-98502160))
            _gridContextMenu.Items.Add(StringDecoder.Decode(-98537605), Nothing, AddressOf CopyTextToClipboard)
            _gridContextMenu.Items.Add(StringDecoder.Decode(-98502160))
            _gridContextMenu.Items.Add(GetRenameItem().Text, Nothing, AddressOf RenameSelectedItem)

            ' Focuses the search box and places the caret at its start with nothing selected.
            GetSearchBox().Focus()
            GetSearchBox().Select(0, 0)

            ' Syncs the menu check marks with the flags LoadPreferences just restored.
            GetShowNotesItem().Checked = ShowNotes
            GetShowCodesItem().Checked = ShowCodes
            GetShowDatesItem().Checked = ShowDates
            GetShowStatusItem().Checked = ShowStatus


            ' Must patch grid style in case user changed it
            UpdateGroupTitle()

        Catch exc As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & exc.TargetSite.Name & StringDecoder.Decode(-98506715) & exc.Message, True, False)
        End Try
    End Sub

    ''' <summary>
    ''' Returns at once while IsSelecting is set. Otherwise it refreshes once if PrimaryReady is
    ''' set. With no pending key it only focuses the search box. With a pending key it selects that
    ''' record and, in auto-edit mode, edits it.
    ''' </summary>
    Protected Overrides Sub OnActivated(ByVal e As System.EventArgs)
        Try
            If Me.IsSelecting Then Exit Sub

            If Not AppUtilities.IsLockedDown Then GetChangesButton().Enabled = (AppUtilities.CanViewChanges)

            ' The flag is cleared before refreshing, so each signal causes one refresh.
            If AppUtilities.PrimaryReady Then
                AppUtilities.PrimaryReady = False
                RefreshGrid()
            End If

            ' DoEvents lets the focus change be processed before returning.
            If AppUtilities.PendingKey.Length = 0 Then
                GetSearchBox().Focus()
                Application.DoEvents()
                Exit Sub
            End If

            ' Must happen from here for new activations from any tabpage btw
            Me.IsEditing = True
            SelectPageByName(AppUtilities.PendingKey)
            ' After a search, row 0 with a different key means no match was found, and -1 means
            ' there is no current row. Either way, all four Show flags are turned on, the grid is
            ' rebuilt and the search is run again.
            If Me.GetRecordGrid().CurrentRowIndex = -1 OrElse _
               (Me.GetRecordGrid().CurrentRowIndex = 0 AndAlso Me.GetRecordGrid()(0, Me.KeyColumnIndex) <> AppUtilities.PendingKey) Then

                Me._savedOptionOne = Me.ShowCodes
                Me._savedOptionTwo = Me.ShowDates
                Me._savedOptionThree = Me.ShowStatus
                Me._savedOptionFour = Me.ShowNotes

                Me.ShowCodes = True
                Me.ShowDates = True
                Me.ShowStatus = True
                Me.ShowNotes = True
                Me._pendingRestore = True
                Me.IsEditing = False
                RefreshGrid()
                UpdateGroupTitle()
                Me.Refresh()

                SelectPageByName(AppUtilities.PendingKey)
            End If

            ' Clearing the key stops the next activation from repeating the search.
            AppUtilities.PendingKey = String.Empty

            If AppUtilities.IsAutoEditMode Then
                EditRecord()
                ' After the edit the form closes unless KeepOpenAfterEdit is set.
                If Not AppUtilities.KeepOpenAfterEdit Then Me.Close()
                Me.IsEditing = False
            End If

            Me.Refresh()

        Catch exc As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & exc.TargetSite.Name & StringDecoder.Decode(-98506715) & exc.Message, True, False)
        End Try
    End Sub

    ' Selects the row whose key column holds the given key
    Private Sub SelectPageByName(ByVal key As String)
        Dim rowIndex As Integer
        Try
            Try
                Me.GetRecordGrid().CurrentRowIndex = 0
                Me.RefreshGrid()
                rowIndex = 0
                Do While key <> Me.GetRecordGrid()(rowIndex, Me.KeyColumnIndex)
                    rowIndex += 1
                Loop
                Me.SelectRow(rowIndex)
                Me.GetRecordGrid().Select(rowIndex)
                Me.GetRecordGrid().Refresh()
            Catch
            End Try
        Catch exc As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & exc.TargetSite.Name & StringDecoder.Decode(-98506715) & exc.Message, True, False)
        End Try
    End Sub

    ' Useful for events
    Public Sub RefreshAsync()
        ' BeginInvoke queues the refresh on the thread that owns the form's handle and returns at
        ' once. The IAsyncResult is not used, so callers never wait for the refresh.
        Dim asyncResult As IAsyncResult = Me.BeginInvoke(Me._refreshDelegate)
    End Sub

End Class

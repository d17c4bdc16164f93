Public NotInheritable Class MainWindow

    ''' <summary>
    ''' Each delegate is built once and reused for every BeginInvoke on this form.
    ''' </summary>
    Private applyActionModeInvoker As MethodInvoker = New MethodInvoker(AddressOf ApplyActionMode)
    Private _command As String
    Private _commandValue As Boolean
    Private updateTrayTextInvoker As MethodInvoker = New MethodInvoker(AddressOf UpdateTrayText)
    Private _trayText As String
    ''' <summary>
    ''' Icon priority is a pending refresh first, then an alert or warning, then the normal icon.
    ''' Load uses only the last two.
    ''' </summary>
    Private refreshTrayIconInvoker As MethodInvoker = New MethodInvoker(Sub()
                                                                          ' Like the other UI callbacks here, failures are
                                                                          ' logged and not rethrown, so one bad update cannot
                                                                          ' break the message loop.
                                                                          Try
                                                                              If AppUtilities.refreshPending Then
                                                                                  TrayIcon.Icon = Resources.GetDiary()
                                                                              ElseIf AppUtilities.AlertActive OrElse AppUtilities.WarningActive Then
                                                                                  TrayIcon.Icon = Resources.GetDiaryBackIcon()
                                                                              Else
                                                                                  TrayIcon.Icon = Resources.GetPridaRixIcon()
                                                                              End If
                                                                              Me.Refresh()
                                                                          Catch ex As Exception
                                                                              AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
                                                                          End Try
                                                                      End Sub)

#Region "Form Events"
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AppUtilities.AutomationFactory.MainWindowForm = Me
        Me.Location = WindowLayout.LoadWindowPosition(Me.Name)
        System.Windows.Forms.Application.DoEvents()

        Me.HelpProvider.HelpNamespace = AppUtilities.LocalFilePath
        ' 235 by 235 matches the designer's MaximumSize, so this is the largest the window can be.
        Me.Height = 235
        Me.Width = 235

        Me.Text = StringDecoder.Decode(-98564229)

        AppUtilities.CurrentImage2 = Me.LogoPictureBox.Image

        If AppUtilities.IsUpgradeMode Then
            Me.TrayExitItem.Text = StringDecoder.Decode(-98537636)
        End If
        Me.TrayStatusItem.Visible = False

        If AppUtilities.AlertActive OrElse AppUtilities.WarningActive Then
            Me.TrayIcon.Icon = Resources.GetDiaryBackIcon()
        Else
            Me.TrayIcon.Icon = Resources.GetPridaRixIcon()
        End If
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        PridaRix.modUserPreferences.SavePreferences(String.Empty)
        ' Preferences are saved on every close attempt. Only a user close is cancelled and turned
        ' into a hide, which keeps the tray icon alive; shutdown and application exits close
        ' normally.
        If e.CloseReason = CloseReason.UserClosing Then
            Me.Hide()
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' This runs as an extra handler next to each item's own click handler, so the window position
    ''' is saved on those clicks.
    ''' </summary>
    Private Sub SaveLocation(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusDetailMenuItem.Click, UpdateMenuItem.Click, ReportSubmitMenuItem.Click, LogMenuItem.Click, HelpFindMenuItem.Click, HelpIndexMenuItem.Click, HelpAboutItem.Click, HelpContentsItem.Click, HelpSearchItem.Click, HelpFeedbackItem.Click, HelpUpdatesItem.Click, HelpExportItem.Click, HelpLicenseItem.Click
        WindowLayout.SaveWindowPosition(Me.Name, Me.Location)
    End Sub

#End Region

#Region "Form Defined Functions"

    ''' <summary>
    ''' BeginInvoke returns at once and runs ApplyActionMode later on the UI thread. It needs the
    ''' form's window handle to exist, so this is for use after the form is created.
    ''' </summary>
    Public Sub QueueStateUpdateRequest()
        Me.BeginInvoke(applyActionModeInvoker)
    End Sub

    ''' <summary>
    ''' ActionMode is read when this runs, not when the request was queued. Idle and any unlisted
    ''' value change nothing.
    ''' </summary>
    Private Sub ApplyActionMode()
        Try
            Select Case AppUtilities.ActionMode
                Case AppUtilities.ActionKind.ShowLicense
                    Me.HelpLicenseItem.Visible = True
                    Me.HelpSpacerItem.Visible = True
                Case AppUtilities.ActionKind.HideLicense
                    Me.HelpLicenseItem.Visible = False
                    Me.HelpSpacerItem.Visible = False
                Case AppUtilities.ActionKind.EnableMenus
                    Me.TrayExitItem.Enabled = True
                    Me.TrayOpenItem.Enabled = True
                Case AppUtilities.ActionKind.ShowTrayIcon
                    Me.TrayIcon.Visible = True
                Case AppUtilities.ActionKind.HideTrayIcon
                    Me.TrayIcon.Visible = False
                Case AppUtilities.ActionKind.EnableWindow
                    With Me
                        .Enabled = True
                    End With
                Case AppUtilities.ActionKind.DisableWindow
                    With Me
                        .Enabled = False
                    End With
                Case AppUtilities.ActionKind.Idle

            End Select
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
    End Sub

    ''' <summary>
    ''' The command and value are captured when queued and stored into the fields on the UI thread
    ''' just before ApplyCommand runs, so each queued run applies its own pair.
    ''' </summary>
    Public Sub QueueCommand(ByVal command As String, ByVal value As Boolean)
        Me.BeginInvoke(New MethodInvoker(Sub()
                                             _command = command
                                             _commandValue = value
                                             ApplyCommand()
                                         End Sub))
    End Sub

    Private Sub ApplyCommand()
        Try
            Select Case _command
                Case StringDecoder.Decode(-98564334)
                    Me.HelpLicenseItem.Visible = _commandValue
                    Me.HelpSpacerItem.Visible = _commandValue
                Case StringDecoder.Decode(-98564299)
                    Me.TrayExitItem.Enabled = _commandValue
                    Me.TrayOpenItem.Enabled = _commandValue
                Case StringDecoder.Decode(-98564308)
                    Me.TrayIcon.Visible = _commandValue
                Case StringDecoder.Decode(-98564154)
                    With Me
                        .Enabled = _commandValue
                    End With
            End Select
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
    End Sub

    Private Sub TrayIcon_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles TrayIcon.DoubleClick
        Try
            ' A DoubleClickAction matching none of these values makes a double-click do nothing.
            Select Case AppUtilities.DoubleClickAction
                Case StringDecoder.Decode(-98532620)
                    ShowImageEditor()
                Case StringDecoder.Decode(-98541086)
                    ShowFontViewer()
                Case StringDecoder.Decode(-98564111)
                    ShowHelpContents()
                Case StringDecoder.Decode(-98555572)
                    ShowMainForm3()
                Case StringDecoder.Decode(-98564124)
                    ShowMainWindow()
                Case StringDecoder.Decode(-98564202)
                    CallByName(AppUtilities.AutomationFactory.ActivityMonitor, StringDecoder.Decode(-98564525), CallType.Method)
                    CallByName(AppUtilities.AutomationFactory.ActivityMonitor, StringDecoder.Decode(-98564538), CallType.Method)
                Case StringDecoder.Decode(-98564224)
                    ToggleMainForm()
                Case StringDecoder.Decode(-98564169)
                    ShowViewerForm()
            End Select
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
    End Sub

    Private Sub SettingsMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SettingsMenuItem.Click
        ShowMainWindow()
    End Sub

    Private Sub ShowMainWindow()
        Try
            Me.Location = WindowLayout.LoadWindowPosition(Me.Name)
            ' Opening the window always makes the tray icon visible again, whatever ManualOverride
            ' says.
            Me.TrayIcon.Visible = True
            MyBase.Show()
            Me.BringToFront()
            Me.Activate()
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
    End Sub

    Private Sub LoginMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LoginMenuItem.Click, StatusDetailMenuItem.Click
        ToggleMainForm()
    End Sub

    Private Sub ToggleMainForm()
        Try
            WindowLayout.SaveWindowPosition(Me.Name, Me.Location)
            AppUtilities.ClientSession.ResetState()
            ' A new MainForm is created when none exists or when the property read by name returns
            ' True. Otherwise the existing one is reused.
            If AppUtilities.AutomationFactory.MainFormInstance Is Nothing OrElse CBool(CallByName(AppUtilities.AutomationFactory.MainFormInstance, StringDecoder.Decode(-98564535), CallType.Get)) Then
                AppUtilities.AutomationFactory.MainFormInstance = New MainForm()
            End If
            If CBool(CallByName(AppUtilities.AutomationFactory.MainFormInstance, StringDecoder.Decode(-98564484), CallType.Get)) Then
                CallByName(AppUtilities.AutomationFactory.MainFormInstance, StringDecoder.Decode(-98564505), CallType.Method)
            Else
                ' In this branch the form reference is dropped after the two calls, and the
                ' session is reset a second time, so the next toggle starts with a fresh instance.
                AppUtilities.AutomationFactory.StartupForm.Show()
                CallByName(AppUtilities.AutomationFactory.MainFormInstance, StringDecoder.Decode(-98564502), CallType.Method)
                CallByName(AppUtilities.AutomationFactory.MainFormInstance, StringDecoder.Decode(-98564579), CallType.Method)
                AppUtilities.AutomationFactory.MainFormInstance = Nothing
                AppUtilities.ClientSession.ResetState()
            End If
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
    End Sub

    Private Sub CloseMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CloseMenuItem.Click, HelpFindMenuItem.Click
        CallByName(AppUtilities.AutomationFactory.ActivityMonitor, StringDecoder.Decode(-98564608), CallType.Method)
        CallByName(AppUtilities.AutomationFactory.ActivityMonitor, StringDecoder.Decode(-98564597), CallType.Method)
    End Sub

    Private Sub OpenMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OpenMenuItem.Click, HelpIndexMenuItem.Click
        ShowViewerForm()
    End Sub

    Private Sub ShowViewerForm()
        WindowLayout.SaveWindowPosition(Me.Name, Me.Location)
        Try
            If AppUtilities.AutomationFactory.ViewerFormInstance Is Nothing OrElse CBool(CallByName(AppUtilities.AutomationFactory.ViewerFormInstance, StringDecoder.Decode(-98564546), CallType.Get)) Then
                AppUtilities.AutomationFactory.ViewerFormInstance = New ViewerForm()
            End If
            CallByName(AppUtilities.AutomationFactory.ViewerFormInstance, StringDecoder.Decode(-98564575), CallType.Method)
            CallByName(AppUtilities.AutomationFactory.ViewerFormInstance, StringDecoder.Decode(-98564396), CallType.Method)
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
    End Sub

    ''' <summary>
    ''' This handler runs for AboutMenuItem and DiagnosticsMenuItem. The window stays disabled while
    ''' the exit decision is pending and is re-enabled only when exit is not confirmed.
    ''' </summary>
    Private Sub RequestExit(ByVal sender As Object, ByVal e As EventArgs) Handles AboutMenuItem.Click, DiagnosticsMenuItem.Click
        AppUtilities.ExitRequested = True
        Me.Enabled = False
        WindowLayout.SaveWindowPosition(Me.Name, Me.Location)
        ' Without the dialog, exit counts as confirmed. With it, the value the dialog leaves in
        ' ExitConfirmed decides.
        If AppUtilities.ShowExitDialog Then
            If AppUtilities.AutomationFactory.WelcomeDialogForm Is Nothing OrElse AppUtilities.AutomationFactory.WelcomeDialogForm.IsDisposed Then
                AppUtilities.AutomationFactory.WelcomeDialogForm = New WelcomeDialog()
            End If
            AppUtilities.AutomationFactory.WelcomeDialogForm.ShowDialog()
            AppUtilities.AutomationFactory.WelcomeDialogForm = Nothing
        Else
            AppUtilities.ExitConfirmed = True
        End If
        If AppUtilities.ExitConfirmed Then
            WindowLayout.SaveWindowPosition(Me.Name, Me.Location)
            PridaRix.modUserPreferences.SavePreferences(String.Empty)
            ' The window is hidden and pending messages are pumped so the hide takes effect before
            ' EndApplication runs.
            Me.Hide()
            System.Windows.Forms.Application.DoEvents()
            AppUtilities.EndApplication()
        Else
            Me.Enabled = True
        End If
    End Sub

    Private Sub ShowRegistrationForm(ByVal sender As Object, ByVal e As EventArgs) Handles ReportMenuItem.Click, HelpFeedbackItem.Click
        WindowLayout.SaveWindowPosition(Me.Name, Me.Location)
        Try
            If AppUtilities.AutomationFactory.RegistrationFormInstance Is Nothing OrElse AppUtilities.AutomationFactory.RegistrationFormInstance.IsDisposed Then
                AppUtilities.AutomationFactory.RegistrationFormInstance = New frmRegister()
            End If
            ' An already visible form is only brought to front, which avoids a second modal
            ' ShowDialog on the same instance.
            If AppUtilities.AutomationFactory.RegistrationFormInstance.Visible Then
                AppUtilities.AutomationFactory.RegistrationFormInstance.BringToFront()
            Else
                AppUtilities.AutomationFactory.RegistrationFormInstance.ShowDialog()
                ' After the modal dialog closes, the form is disposed and the reference cleared,
                ' so the next click builds a new one.
                AppUtilities.AutomationFactory.RegistrationFormInstance.Dispose()
                AppUtilities.AutomationFactory.RegistrationFormInstance = Nothing
            End If
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
    End Sub

    Private Sub ToolsMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolsMenuItem.Click, LogMenuItem.Click
        ShowFontViewer()
    End Sub

    Private Sub ShowFontViewer()
        WindowLayout.SaveWindowPosition(Me.Name, Me.Location)
        Try
            ' Either branch ends with a new FontViewerForm. An existing one first gets the named
            ' call and pending messages are pumped before it is replaced.
            If AppUtilities.AutomationFactory.FontViewerInstance Is Nothing OrElse CBool(CallByName(AppUtilities.AutomationFactory.FontViewerInstance, StringDecoder.Decode(-98564414), CallType.Get)) Then
                AppUtilities.AutomationFactory.FontViewerInstance = New FontViewerForm()
            Else
                CallByName(AppUtilities.AutomationFactory.FontViewerInstance, StringDecoder.Decode(-98564363), CallType.Method)
                AppUtilities.AutomationFactory.FontViewerInstance = Nothing
                System.Windows.Forms.Application.DoEvents()
                AppUtilities.AutomationFactory.FontViewerInstance = New FontViewerForm()
            End If
            CallByName(AppUtilities.AutomationFactory.FontViewerInstance, StringDecoder.Decode(-98564360), CallType.Method)
            System.Windows.Forms.Application.DoEvents()
            CallByName(AppUtilities.AutomationFactory.FontViewerInstance, StringDecoder.Decode(-98564381), CallType.Method)
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
    End Sub

    Private Sub RefreshMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RefreshMenuItem.Click, ReportSubmitMenuItem.Click
        ShowMainForm3()
    End Sub

    Private Sub ShowMainForm3()
        WindowLayout.SaveWindowPosition(Me.Name, Me.Location)
        Try
            ' Either branch ends with a new MainForm3, and pending actions are applied only after
            ' it has been shown by the named call.
            If AppUtilities.AutomationFactory.MainForm3Instance Is Nothing OrElse CBool(CallByName(AppUtilities.AutomationFactory.MainForm3Instance, StringDecoder.Decode(-98564458), CallType.Get)) Then
                AppUtilities.AutomationFactory.MainForm3Instance = Nothing
                AppUtilities.AutomationFactory.MainForm3Instance = New MainForm3()
            Else
                CallByName(AppUtilities.AutomationFactory.MainForm3Instance, StringDecoder.Decode(-98564455), CallType.Method)
                AppUtilities.AutomationFactory.MainForm3Instance = Nothing
                System.Windows.Forms.Application.DoEvents()
                AppUtilities.AutomationFactory.MainForm3Instance = New MainForm3()
            End If
            CallByName(AppUtilities.AutomationFactory.MainForm3Instance, StringDecoder.Decode(-98564468), CallType.Method)
            System.Windows.Forms.Application.DoEvents()
            AppUtilities.ApplyPendingActions(False, True, False, False)
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
    End Sub

    Private Sub TrayOpenItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TrayOpenItem.Click, TrayExitItem.Click
        Try
            ' This handler serves both TrayOpenItem and TrayExitItem. In upgrade mode, Load gives
            ' TrayExitItem the same decoded caption this compares against, so that item starts the
            ' update instead of opening the image editor.
            If CallByName(sender, StringDecoder.Decode(-98538057), CallType.Get) = StringDecoder.Decode(-98537636) Then
                AppUtilities.StartUpdate()
                Exit Sub
            End If
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
        ShowImageEditor()
    End Sub

    Private Sub ShowImageEditor()
        WindowLayout.SaveWindowPosition(Me.Name, Me.Location)
        Try
            ' The editor opens only when enabled, and then only if not faulted unless
            ' ForceImageEditor overrides that. ImageEditorFile is cleared on each open.
            If AppUtilities.ImageEditorEnabled AndAlso (Not AppUtilities.IsFaulted OrElse AppUtilities.ForceImageEditor) Then
                AppUtilities.ImageEditorFile = String.Empty
                If AppUtilities.AutomationFactory.ImageEditorInstance Is Nothing OrElse CBool(CallByName(AppUtilities.AutomationFactory.ImageEditorInstance, StringDecoder.Decode(-98564425), CallType.Get)) Then
                    AppUtilities.AutomationFactory.ImageEditorInstance = New ImageEditorForm()
                ElseIf Not CBool(CallByName(AppUtilities.AutomationFactory.ImageEditorInstance, StringDecoder.Decode(-98564422), CallType.Get)) Then
                    AppUtilities.AutomationFactory.ImageEditorInstance = Nothing
                    AppUtilities.AutomationFactory.ImageEditorInstance = New ImageEditorForm()
                End If
                CallByName(AppUtilities.AutomationFactory.ImageEditorInstance, StringDecoder.Decode(-98564435), CallType.Method)
                CallByName(AppUtilities.AutomationFactory.ImageEditorInstance, StringDecoder.Decode(-98564784), CallType.Let, True)
                CallByName(AppUtilities.AutomationFactory.ImageEditorInstance, StringDecoder.Decode(-98564773), CallType.Method)
            Else
                MsgBox(StringDecoder.Decode(-98564786), MsgBoxStyle.OkOnly)
                ' A DialogResult of None leaves this window open if it is being shown as a modal
                ' dialog.
                Me.DialogResult = System.Windows.Forms.DialogResult.None
            End If
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
    End Sub

    Private Sub SearchMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SearchMenuItem.Click, HelpAboutItem.Click
        ' Both entry points stay disabled until ShowHelpContents returns, so a second click cannot
        ' start another help request meanwhile.
        Me.HelpAboutItem.Enabled = False
        Me.SearchMenuItem.Enabled = False
        ShowHelpContents()
        Me.HelpAboutItem.Enabled = True
        Me.SearchMenuItem.Enabled = True
    End Sub

    Private Sub ShowHelpContents()
        WindowLayout.SaveWindowPosition(Me.Name, Me.Location)
        If AppUtilities.OfflineComponents Then
            ShowOfflineHelpMessage()
            Exit Sub
        End If
        Try
            ' Help opens only when DownloadUpdateIfConfirmed returns True. The namespace is then
            ' reloaded from LocalFilePath so the current local file is used. On failure the error
            ' is logged and version info is shown.
            If AppUtilities.DownloadUpdateIfConfirmed() Then
                Me.HelpProvider.HelpNamespace = AppUtilities.LocalFilePath
                Help.ShowHelp(Me, Me.HelpProvider.HelpNamespace)
            End If
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
            AppUtilities.ShowVersionInfo()
        End Try
    End Sub

    Private Sub MainForm_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        WindowLayout.SaveWindowPosition(Me.Name, Me.Location)
        Try
            If e.KeyCode = System.Windows.Forms.Keys.F1 Then
                If AppUtilities.OfflineComponents Then
                    ShowOfflineHelpMessage()
                    Exit Sub
                End If
                ' F1 uses the namespace already set and skips the download check that the menu
                ' paths make.
                Help.ShowHelp(Me, Me.HelpProvider.HelpNamespace)
            End If
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
            AppUtilities.ShowVersionInfo()
        End Try
    End Sub

    Private Sub ShowOfflineHelpMessage()
        MsgBox(StringDecoder.Decode(-98564759), MsgBoxStyle.Information, StringDecoder.Decode(-98565042))
        Me.DialogResult = System.Windows.Forms.DialogResult.None
    End Sub

    Public Sub QueueTrayText(ByVal text As String)
        _trayText = text
        Me.BeginInvoke(updateTrayTextInvoker)
    End Sub

    Private Sub UpdateTrayText()
        Try
            Me.TrayIcon.Visible = True
            ' NotifyIcon rejects tooltip text longer than 63 characters on this framework, so the
            ' text is cut to its first 63. For example, an 80-character caller line shows only
            ' characters 1 to 63.
            Me.TrayIcon.Text = Strings.Left(_trayText, 63)
            ' The icon is made visible to set the text, but its final visibility is whatever
            ' ManualOverride holds. When ManualOverride is False, a text update leaves the icon
            ' hidden.
            Me.TrayIcon.Visible = AppUtilities.ManualOverride
            Me.Refresh()
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
    End Sub

    Public Sub QueueTrayRefreshRequest()
        Me.BeginInvoke(refreshTrayIconInvoker)
    End Sub

    Private Sub HideToTray(ByVal sender As Object, ByVal e As EventArgs) Handles CancelButton.Click, UpdateMenuItem.Click
        WindowLayout.SaveWindowPosition(Me.Name, Me.Location)
        Me.Hide()
        ' Hiding the window also sets the tray icon's visibility from ManualOverride, so the icon
        ' may disappear as well.
        Me.TrayIcon.Visible = AppUtilities.ManualOverride
    End Sub

    Private Sub ReloadMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ReloadMenuItem.Click
        If AppUtilities.ConfirmYesNo(StringDecoder.Decode(-98565104), StringDecoder.Decode(-98565074)) Then
            ' A Yes answer only hides the tray icon; the application keeps running.
            Me.TrayIcon.Visible = False
        End If
    End Sub

    Private Sub HelpUpdatesItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HelpUpdatesItem.Click
        Try
            ' Any exception from the reload is logged here and not rethrown.
            ConfigModule.ConfigReader.Reload(True)
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
    End Sub

    Private Sub StatusMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles StatusMenuItem.Click
        ' The named call goes to PrimaryForm when no image editor exists or the property read by
        ' name is True; otherwise it goes to the editor.
        If AppUtilities.AutomationFactory.ImageEditorInstance Is Nothing OrElse CBool(CallByName(AppUtilities.AutomationFactory.ImageEditorInstance, StringDecoder.Decode(-98562338), CallType.Get)) Then
            CallByName(AppUtilities.AutomationFactory.PrimaryForm, StringDecoder.Decode(-98562367), CallType.Method)
        Else
            CallByName(AppUtilities.AutomationFactory.ImageEditorInstance, StringDecoder.Decode(-98562316), CallType.Method)
        End If
    End Sub

    Private Sub HelpContentsItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HelpContentsItem.Click
        WindowLayout.SaveWindowPosition(Me.Name, Me.Location)
        If AppUtilities.OfflineComponents Then
            ShowOfflineHelpMessage()
            Exit Sub
        End If
        Try
            If AppUtilities.DownloadUpdateIfConfirmed() Then
                Me.HelpProvider.HelpNamespace = AppUtilities.LocalFilePath
                Help.ShowHelpIndex(Me, Me.HelpProvider.HelpNamespace)
            End If
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
            AppUtilities.ShowVersionInfo()
        End Try
    End Sub

    Private Sub HelpSearchItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HelpSearchItem.Click
        WindowLayout.SaveWindowPosition(Me.Name, Me.Location)
        If AppUtilities.OfflineComponents Then
            ShowOfflineHelpMessage()
            Exit Sub
        End If
        Try
            If AppUtilities.DownloadUpdateIfConfirmed() Then
                Me.HelpProvider.HelpNamespace = AppUtilities.LocalFilePath
                Help.ShowHelp(Me, Me.HelpProvider.HelpNamespace, HelpNavigator.Find, String.Empty)
            End If
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
            AppUtilities.ShowVersionInfo()
        End Try
    End Sub

    Private Sub HelpExportItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HelpExportItem.Click
        Dim reportCopied As Boolean
        If AppUtilities.OfflineComponents Then
            MsgBox(StringDecoder.Decode(-98564918), MsgBoxStyle.Information, StringDecoder.Decode(-98563132))
            Me.DialogResult = System.Windows.Forms.DialogResult.None
            Exit Sub
        End If
        Dim message As String
        WindowLayout.SaveWindowPosition(Me.Name, Me.Location)
        Try
            Dim supportAddress As String
            Try
                ' Mode 0 runs before any mode 1 write. When no report is built and IsUpdating is
                ' False, mode 1 is never called.
                ClipboardHelper.AccessClipboard(0, String.Empty)
                Dim diagnostics As String = String.Empty
                If AppUtilities.IsEnabled Then
                    diagnostics = AppUtilities.BuildDiagnosticReport()
                End If
                If diagnostics.Length > 0 Then
                    reportCopied = True
                    ' StrDup repeats the first character of its string 80 times, giving an
                    ' 80-character rule between the log buffer and the report.
                    ClipboardHelper.AccessClipboard(1, AppUtilities.LogBuffer.ToString() & StringDecoder.Decode(-98506595) & StrDup(80, StringDecoder.Decode(-98506037)) & StringDecoder.Decode(-98506595) & diagnostics)
                Else
                    reportCopied = False
                    If AppUtilities.IsUpdating Then
                        ClipboardHelper.AccessClipboard(1, AppUtilities.LogBuffer.ToString())
                    End If
                End If
            Catch ex As Exception
                AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
            End Try
            supportAddress = StringDecoder.Decode(-98563091)
            ' The trimmed registered email is appended only when it differs from the decoded
            ' comparison value.
            If AppUtilities.RegisteredEmail <> StringDecoder.Decode(-98563152) Then
                supportAddress = supportAddress & StringDecoder.Decode(-98563163) & AppUtilities.RegisteredEmail.Trim() & StringDecoder.Decode(-98506975)
            End If
            message = StringDecoder.Decode(-98563158)
            ' Message middle: report plus updating, report only, or updating only; with neither,
            ' nothing is added between the opening and closing parts.
            If reportCopied Then
                If AppUtilities.IsUpdating Then
                    message &= StringDecoder.Decode(-98563522)
                Else
                    message &= StringDecoder.Decode(-98563646)
                End If
            ElseIf AppUtilities.IsUpdating Then
                message &= StringDecoder.Decode(-98563849)
            End If
            message &= StringDecoder.Decode(-98562080)
            MsgBox(message, MsgBoxStyle.Information, StringDecoder.Decode(-98563132))
            Me.DialogResult = System.Windows.Forms.DialogResult.None
            ' The support target opens only after the information box is dismissed.
            AppUtilities.OpenFilesSequentially(StringDecoder.Decode(-98562509) & supportAddress, String.Empty, String.Empty)
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
    End Sub

    Private Sub BannerPictureBox_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BannerPictureBox.Click
    End Sub

    Private Sub TrayHelpItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TrayHelpItem.Click
        AppUtilities.OpenFilesSequentially(StringDecoder.Decode(-98562305), String.Empty, String.Empty)
    End Sub

#End Region

End Class

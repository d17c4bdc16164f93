Partial Public NotInheritable Class MainForm
    Inherits System.Windows.Forms.Form

#Region "FIELDS"
#End Region

    Private Sub OnFormLoad(ByVal sender As Object, ByVal e As System.EventArgs)
        Int691 = Environment.ProcessorCount

        ' Set process priority
        AppUtilities.SetProcessPriority(ProcessPriorityClass.AboveNormal)
        Application.DoEvents()

        Try
            'Set form location
            AppUtilities.AutomationFactory.CurrentForm = Me
            Location = WindowLayout.LoadWindowPosition(Name)
            PrepareControls()

            ' The tooltip is cleared first, so the button has none unless every condition below
            ' holds.
            ToolTip.SetToolTip(GetNoticeButton(), String.Empty)
            If Not AppUtilities.NoticeSuppressed Then
                If AppUtilities.NoticePending AndAlso AppUtilities.IsFaulted AndAlso Not AppUtilities.NoticeShown Then
                    ToolTip.SetToolTip(GetNoticeButton(), StringDecoder.Decode(-98487573))
                End If
            End If

            ' With phone formatting off, option nine and digit-length validation are both forced
            ' off.
            If Not AppUtilities.FormatPhoneNumbers Then
                GetOptionNineCheckBox().Checked = False
                GetOptionNineCheckBox().Enabled = False
                AppUtilities.ValidateDigitLength = False
            End If

            ToolTip.SetToolTip(GetHelpButton(), StringDecoder.Decode(-98487938))
            ToolTip.SetToolTip(EnableCheckBox, StringDecoder.Decode(-98488040))
            ToolTip.SetToolTip(SearchTextBox, StringDecoder.Decode(-98488243))
            ToolTip.SetToolTip(GetEnableCheck4(), StringDecoder.Decode(-98488120))
            ToolTip.SetToolTip(GetSkipEmptyCheck(), StringDecoder.Decode(-98486422))
            ToolTip.SetToolTip(GetAllowNegativeCheck(), StringDecoder.Decode(-98486345))
            ToolTip.SetToolTip(GetExtraOptionCheck(), StringDecoder.Decode(-98486566))
            ToolTip.SetToolTip(GetOptionSevenCheckBox(), StringDecoder.Decode(-98486928))
            ToolTip.SetToolTip(GetLogCheck2(), StringDecoder.Decode(-98487212))
            ToolTip.SetToolTip(GetRetryCheck(), StringDecoder.Decode(-98487091))
            ToolTip.SetToolTip(GetCacheCheck(), StringDecoder.Decode(-98485394))
            ToolTip.SetToolTip(GetVerboseCheck(), StringDecoder.Decode(-98485323))
            ToolTip.SetToolTip(GetOptionEightCheckBox(), StringDecoder.Decode(-98485721))

            If Flag692 Then
                GetOptionalPanel().Visible = False
                GetMainPanel().Width = 502
            End If

            ' The enable and visibility lines below read check box states, so they come after
            ' LoadOptions.
            LoadOptions()

            GetInputTextBox().Enabled = GetEnableCheckBox().Checked
            GetEighthCheckBox().Enabled = GetInputTextBox().Enabled

            If Not AppUtilities.IsFaulted Then
                GetLabel12().Visible = True
                GetNumericUpDown1().Visible = True
                GetFifthCheckBox().Visible = True
                GetDeviceLabel().Visible = True
                GetDeviceButton().Visible = True
                If AppUtilities.IsEnabled Then
                    GetEnabledPanel().Visible = True
                    GetEnabledPanel().BringToFront()
                Else
                    GetDisabledPanel().Visible = True
                    GetDisabledPanel().BringToFront()
                End If
            End If

            ' The reset button is enabled only when the decoded source is non-empty and
            ' ReadKeyFromSource returns a key. Nothing, an empty source or no key all disable it.
            Dim keySource As String = StringDecoder.Decode(-98485988)
            If Not keySource Is Nothing Then
                If keySource.Length > 0 Then
                    If (KeyStorage.ReadKeyFromSource(keySource) Is Nothing) Then
                        GetResetButton3().Enabled = False
                    Else
                        GetResetButton3().Enabled = True
                    End If
                Else
                    GetResetButton3().Enabled = False
                End If
            Else
                GetResetButton3().Enabled = False
            End If

            ' Load and browse are always the inverse of the reset button, so exactly one side is
            ' usable.
            GetLoadButton().Enabled = Not GetResetButton3().Enabled
            GetBrowseFileButton().Enabled = GetLoadButton().Enabled
            GetDeviceOptionsGroup().Enabled = AppUtilities.IsEnabled AndAlso AppUtilities.HasDevice
            GetCheckBox6().Enabled = (GetCheckBox1().Checked Or GetCheckBox5().Checked)
            GetRadioOneOptions().Enabled = GetRadioOne().Checked
            OkButton.Enabled = False

            If AppUtilities.IsEnabled Then
                GetCheckBox4().Enabled = True
            Else
                GetCheckBox4().Checked = False
                GetCheckBox4().Enabled = False
            End If

            UpdateStatusPanel()

            If AppUtilities.OptionPanelsEnabled Then
                GetCaptionLabel().Text = AppUtilities.OptionPanelsCaption
                UpdateOptionPanelsVisibility()
            End If

            GetFourthGroup().Visible = GetEnableCheck().Checked
            GetThirdGroup().Visible = GetEnableCheck().Checked
            GetStatusLabel5().Visible = AppUtilities.PendingNoticeActive
            GetLimitInput().Enabled = GetOptionCheck().Checked
            RetryCountUpDown().Enabled = LimitCheckBox().Checked
            GetStatusLabel2().Visible = GetOptionCheck().Checked
            UpdateLimitControls()
            GetCheckBox6().Enabled = (GetCheckBox1().Checked Or GetCheckBox5().Checked)

            ' The label text with the decoded substring removed is also stored in
            ' AppUtilities.StatusText, keeping both the same.
            GetStatusTextLabel().Text = GetStatusTextLabel().Text.Replace(StringDecoder.Decode(-98519705), String.Empty)
            AppUtilities.StatusText = GetStatusTextLabel().Text

            If AppUtilities.CompactButtonsMode Then
                Dim buttonText As String = StringDecoder.Decode(-98465654)
                GetButtonTwelve().Text = buttonText
                GetButtonEleven().Text = buttonText
                GetButtonTen().Text = buttonText
                GetSecondButton().Text = buttonText
                GetButtonThirteen().Text = buttonText
                GetButtonFourteen().Text = buttonText
                GetLabelSeven().Visible = False
                GetLabelEight().Visible = False
                GetButtonTwelve().Visible = False
                GetButtonEleven().Visible = False
                GetButtonTen().Visible = False
                GetSecondButton().Visible = False
                GetButtonThirteen().Visible = False
                GetButtonFourteen().Visible = False
                ' Hidden controls keep their Location, so the remaining controls take over the
                ' slots of the hidden ones.
                GetStatusLabel3().Location = GetLabelSeven().Location
                GetSaveButton4().Location = GetButtonTwelve().Location
                GetNextButton().Location = GetButtonEleven().Location
                GetContactButton().Location = GetButtonTen().Location
                GetFirstGroup().Visible = False
                ' The box takes the hidden group's size and position and replaces it in the
                ' layout.
                GetFirstGroupBox().Size = GetFirstGroup().Size
                GetFirstGroupBox().Location = GetFirstGroup().Location
                GetFirstGroupBox().Visible = True
            Else
                GetFirstGroupBox().Visible = False
            End If

            ' This overrides the enabling above. With IsEnabled set but no device present or
            ' active, CheckBox4 is cleared and disabled and AutoCheckEnabled is switched off.
            If AppUtilities.IsEnabled AndAlso Not AppUtilities.HasDevice AndAlso Not AppUtilities.IsDeviceActive Then
                GetCheckBox4().Checked = False
                GetCheckBox4().Enabled = False
                AppUtilities.AutoCheckEnabled = False
            End If

            GetApplyButton().Enabled = (GetApplyOptionA().Checked Or GetApplyOptionB().Checked)
            GetFilterButton().Enabled = (GetFilterOptionA().Checked Or GetFilterOptionB().Checked)
            GetExtraPanel().Visible = GetShowExtraCheck().Checked

            ' Retry is forced off unless the device is active and the option is enabled. The three
            ' controls after this block then follow the cleared check.
            If Not (AppUtilities.IsDeviceActive And AppUtilities.IsEnabled) Then
                AppUtilities.ShouldRetry = False
                GetRetryEnableCheck().Checked = False
                GetRetryEnableCheck().Enabled = False
            End If

            GetRetryDelayInput().Enabled = GetRetryEnableCheck().Checked
            GetRetryLabel().Enabled = GetRetryEnableCheck().Checked
            GetFilterGroup3().Enabled = GetRetryEnableCheck().Checked

            ' Exactly 1 selects one unit text; any other value, 0 included, selects the other.
            If GetIntervalUpDown().Value = 1 Then
                GetIntervalUnitLabel().Text = StringDecoder.Decode(-98486005)
            Else
                GetIntervalUnitLabel().Text = StringDecoder.Decode(-98485954)
            End If
            If GetCountUpDown().Value = 1 Then
                GetCountUnitLabel().Text = StringDecoder.Decode(-98485982)
            Else
                GetCountUnitLabel().Text = StringDecoder.Decode(-98485798)
            End If

            GetSummaryLabel().Text = StringDecoder.Decode(-98485773)
            ' With both parts set, one combined text is appended instead of the two separate ones.
            ' Part three is appended on its own either way.
            If AppUtilities.SummaryPartOne And AppUtilities.SummaryPartTwo Then
                GetSummaryLabel().Text &= StringDecoder.Decode(-98485868)
            Else
                If AppUtilities.SummaryPartOne Then
                    GetSummaryLabel().Text &= StringDecoder.Decode(-98485886)
                End If
                If AppUtilities.SummaryPartTwo Then
                    GetSummaryLabel().Text &= StringDecoder.Decode(-98485833)
                End If
            End If
            If AppUtilities.SummaryPartThree Then
                GetSummaryLabel().Text &= StringDecoder.Decode(-98485852)
            End If

            ' The level ranges from 2 to 4: one step for SummaryCheck1 and one for either
            ' SummaryCheck2 or SummaryCheck3. Example: checks 1 and 3 set give 4.
            AppUtilities.SummaryLevel = 2
            If GetSummaryCheck1().Checked Then AppUtilities.SummaryLevel += 1
            If GetSummaryCheck2().Checked OrElse GetSummaryCheck3().Checked Then AppUtilities.SummaryLevel += 1
            If AppUtilities.IsExtendedDialingEnabled OrElse AppUtilities.HasImportData OrElse AppUtilities.IsPrefixedNumberMode Then GetDisplayGroup().Text = StringDecoder.Decode(-98486182)
            ' On a single-processor machine (Int691 holds Environment.ProcessorCount), the reset
            ' option is unchecked, disabled and turned off.
            If Int691 = 1 Then
                GetResetCheck().Enabled = False
                GetResetCheck().Checked = False
                AppUtilities.ResetEnabled = False
            End If
            ' This is cleared only after UpdateStatusPanel has already run during load. From here
            ' on, calls made while _isLoading is false no longer return early because of Flag2.
            Flag2 = False

            GetHelpButton().BackColor = GetSummaryLabel().BackColor
            GetInfoButton().BackColor = GetSummaryLabel().BackColor
            ValidateFieldColors()

            Dim hasEntries As Boolean = False
            ' A Nothing Entries array and an empty one are treated the same.
            If Not (ActiveSession.Entries Is Nothing) Then
                If ActiveSession.Entries.Length > 0 Then
                    hasEntries = True
                End If
            End If
            GetEntryEditButton().Enabled = hasEntries
            GetEntryDeleteButton().Enabled = hasEntries
            GetEntryMoveButton().Enabled = hasEntries
            GetNoEntriesLabel().Visible = Not (hasEntries)
            GetNoEntriesButton().Visible = Not (hasEntries)

            ' LanguageName is normalised to empty so the Length check below cannot hit Nothing.
            If ResourceKeys.LanguageName Is Nothing Then ResourceKeys.LanguageName = String.Empty
            GetLanguageRemoveButton().Enabled = (ResourceKeys.LanguageName.Length > 0)
            GetLanguageEditButton().Enabled = GetLanguageRemoveButton().Enabled

            ' Raising NumericUpDown.Minimum above the current Value also raises Value to the new
            ' minimum.
            RetryCountUpDown().Minimum = GetLimitInput().Value

            If AppUtilities.TrayLocked Then
                LimitGroup().Enabled = False
                TrayCheckBox().Text = StringDecoder.Decode(-98486200)
                TrayCheckBox().Checked = True
            End If
            If AppUtilities.OptionDisabled Then
                GetOptionalCheck().Checked = False
                GetOptionalCheck().Enabled = False
                AppUtilities.OptionEnabled = False
            End If

            If AppUtilities.FontSelected Then
                FontButton().Text = StringDecoder.Decode(-98486248)
            Else
                FontButton().Text = StringDecoder.Decode(-98486213)
            End If

            UpdateResultPanelVisibility()

            GetDeviceCheck().Enabled = Not AppUtilities.IsFaulted
            GetDeviceSettingsButton().Enabled = GetDeviceCheck().Checked
            GetAlternateInput().Enabled = GetAlternateCheck().Checked
            ' A checked alternate option clears the default check, so the two are never both
            ' checked after load.
            If GetAlternateCheck().Checked Then
                GetDefaultCheck().Checked = False
            End If

            UpdateTextBackColor()
            UpdateButtonState()
            UpdateCredentialControls()

        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try

        Me.BringToFront()

        ' A failure hiding the splash screen is ignored.
        Try
            AppUtilities.AutomationFactory.SplashScreen.Hide()
        Catch
        End Try
        AppUtilities.SetProcessPriority(ProcessPriorityClass.Normal)
    End Sub


#Region "STATUS"
    Private Sub UpdateStatusPanel()
        If Not _isLoading Then
            If Flag2 Then Exit Sub
            ShowPendingNotice()
        End If

        Try
            ' The option-panel branch runs when any of the six buttons, or the encoding combo,
            ' shows a specific decoded text. Otherwise option panels are switched off and the
            ' detail label is hidden.
            If GetButtonTwelve().Text = StringDecoder.Decode(-98464467) OrElse GetButtonEleven().Text = StringDecoder.Decode(-98464467) _
             OrElse GetButtonTen().Text = StringDecoder.Decode(-98464467) OrElse GetSecondButton().Text = StringDecoder.Decode(-98464467) _
             OrElse GetButtonThirteen().Text = StringDecoder.Decode(-98464467) OrElse GetButtonFourteen().Text = StringDecoder.Decode(-98464467) _
             OrElse EncodingComboBox().Text = StringDecoder.Decode(-98504813) Then

                If (AppUtilities.OptionPanelsEnabled OrElse AppUtilities.OptionPanelsInitialized) Then
                    GetHintLabel().Visible = False
                    GetItemList().ForeColor = Color.Black
                Else
                    ' A disabled form ignores mouse and keyboard input, so nothing is handled
                    ' while the DoEvents calls below pump messages during the run. The Catch
                    ' re-enables the form if anything here throws.
                    Me.Enabled = False

                    GetDetailLabel().Height = If(OptionCheck1.Checked, 420, 261)
                    GetDetailLabel().Visible = True

                    ' This is set before the run, so a call re-entered through DoEvents takes the
                    ' short branch above. OptionPanelsInitialized is set only after the run
                    ' returns.
                    AppUtilities.OptionPanelsEnabled = True

                    GetCaptionLabel().Text = AppUtilities.OptionPanelsCaption
                    UpdateOptionPanelsVisibility()
                    GetFourthGroup().Visible = GetEnableCheck().Checked
                    GetThirdGroup().Visible = GetEnableCheck().Checked

                    Application.DoEvents()
                    AppUtilities.PriorityRunRequested = True
                    Call RunWithProcessPriority()

                    Application.DoEvents()
                    AppUtilities.OptionPanelsInitialized = True
                    GetDetailLabel().Visible = False
                    Me.Enabled = True

                    ShowPendingNotice()

                    GetHintLabel().Visible = False
                    GetItemList().ForeColor = Color.Black

                    ' This is a late-bound call by name. If the host has no such method, the
                    ' exception is logged and the Catch re-enables the form.
                    CallByName(AppUtilities.AutomationFactory.MainHost, StringDecoder.Decode(-98486073), CallType.Method)

                    Application.DoEvents()

                End If

            Else
                AppUtilities.OptionPanelsEnabled = False
                GetDetailLabel().Visible = False
            End If
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
            Me.Enabled = True
        End Try
    End Sub

    Private Sub ShowPendingNotice()
        If AppUtilities.PendingNoticeActive Then
            MsgBox(StringDecoder.Decode(-98486070), MsgBoxStyle.OkOnly, StringDecoder.Decode(-98559257))
            ' If the form is shown modally, any DialogResult other than None closes it, so it is
            ' reset after the message box.
            DialogResult = Windows.Forms.DialogResult.None

            Dim buttonText As String = StringDecoder.Decode(-98465654)
            GetButtonTwelve().Text = buttonText
            GetButtonEleven().Text = buttonText
            GetButtonTen().Text = buttonText
            GetSecondButton().Text = buttonText
            GetButtonThirteen().Text = buttonText
            GetButtonFourteen().Text = buttonText
        End If
    End Sub

    Private Sub OnRestoreWindow(ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            ' The flag is cleared before closing so this path runs once, and Exit Sub skips the
            ' bring-to-front below. Errors here are ignored and fall through to it.
            If AppUtilities.RestorePending Then
                AppUtilities.RestorePending = False
                WindowState = FormWindowState.Minimized
                ResetWindowLayout()
                ReleaseResources()
                Close()
                Application.DoEvents()
                Exit Sub
            End If
        Catch
        End Try

        ' The window is made topmost only around BringToFront and DoEvents, then set back, so it
        ' comes forward without staying on top.
        AppUtilities.SetTopMost(Me.Handle.ToInt64(), True)
        Me.BringToFront()
        Application.DoEvents()
        AppUtilities.SetTopMost(Me.Handle.ToInt64(), False)
    End Sub

    Private Sub OnFormActivated(ByVal sender As Object, ByVal e As System.EventArgs)
        If AppUtilities.ColorPending Then
            GetCloseButton2().BackColor = AppUtilities.SavedBackColor
            AppUtilities.ColorPending = False
        End If

        If AppUtilities.ComboItemsChanged Then
            RefreshComboItems()
        End If

        If AppUtilities.OptionPanelsInitialized Then
            GetHintLabel().Visible = False
            GetItemList().ForeColor = Color.Black
        End If

        GetProxyGroup().Enabled = AppUtilities.IsDeviceActive

        ' The device-related groups follow the same rule as at load: usable only when enabled and
        ' a device is present.
        GetGroupBox4().Enabled = AppUtilities.IsEnabled AndAlso AppUtilities.HasDevice

        GetDeviceGroup().Enabled = GetGroupBox4().Enabled

        GetDeviceOptionsGroup().Enabled = GetGroupBox4().Enabled

        GetSeventhGroup().Enabled = GetGroupBox4().Enabled

        GroupSection8.Enabled = Not AppUtilities.IsFaulted

    End Sub

    Public Sub RefreshComboItems()
        Dim sourceCombo As ComboBox
        Try
            Application.DoEvents()
            ' The helper fills a temporary ComboBox once, and its items are copied to all four
            ' combos so they hold the same list.
            sourceCombo = New ComboBox()
            sourceCombo.Items.Clear()
            ComboHelper.FillItems(sourceCombo)

            GetLocaleCombo().Items.Clear()
            GetModeCombo().Items.Clear()
            GetLevelCombo().Items.Clear()
            GetFormatCombo().Items.Clear()

            For index As Integer = 0 To sourceCombo.Items.Count - 1
                GetLocaleCombo().Items.Add(sourceCombo.Items(index))
                GetModeCombo().Items.Add(sourceCombo.Items(index))
                GetLevelCombo().Items.Add(sourceCombo.Items(index))
                GetFormatCombo().Items.Add(sourceCombo.Items(index))
            Next

            ' Text that ComboHelper does not recognise is cleared rather than left as free text.
            If Not ComboHelper.ContainsItem(GetLocaleCombo().Text) Then
                GetLocaleCombo().Text = String.Empty
            End If
            If Not ComboHelper.ContainsItem(GetModeCombo().Text) Then
                GetModeCombo().Text = String.Empty
            End If
            If Not ComboHelper.ContainsItem(GetLevelCombo().Text) Then
                GetLevelCombo().Text = String.Empty
            End If
            If Not ComboHelper.ContainsItem(GetFormatCombo().Text) Then
                GetFormatCombo().Text = String.Empty
            End If

            sourceCombo = Nothing
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try

        LoadListItems()
        ' This is reached even when refilling the combos failed and was logged, so the flag is
        ' still cleared and the next activation does not retry.
        AppUtilities.ComboItemsChanged = False
    End Sub

    Private Sub LoadListItems()
        Dim index As Integer
        Dim itemName As String
        Dim listText As String
        Dim itemIndex As Integer
        Dim stateText As String
        Dim position As Integer
        Dim found As Boolean

        Try
            GetItemList().Items.Clear()
            GetSelectorBox().Items.Clear()

            ' ConfigGuard.Items is read from index 1 to ItemCount. Column 1 is appended to the
            ' column 0 name for the checked list, while the selector shows the name alone. Every
            ' item starts checked.
            For index = 1 To ConfigGuard.ItemCount
                GetItemList().Items.Add(ConfigGuard.ItemTable(index, 0) & ConfigGuard.ItemTable(index, 1), True)
                GetSelectorBox().Items.Add(ConfigGuard.ItemTable(index, 0))
            Next

            ' Sorting reorders the items already added, so list positions no longer follow
            ' ConfigGuard order, and the state loop below has to find each item by its text.
            GetItemList().Sorted = True
            GetSelectorBox().Sorted = True

            For index = 1 To ConfigGuard.ItemCount
                ' One failing item is logged here and the rest are still processed.
                Try
                    itemName = ConfigGuard.ItemTable(index, 0).Trim()
                    stateText = ConfigGuard.ItemTable(index, 0)
                    position = AppUtilities.ListStates.IndexOf(stateText) + 1
                    ' Turns the match into a 1-based position for Mid: +1 converts IndexOf's
                    ' zero-based result, +2 steps past the Chr(255) separator. Example: ListStates
                    ' "ab" & Chr(255) & "1" and name "ab" give IndexOf 0, so position 1; the
                    ' separator is found at 2, so position 4; Mid returns "1".
                    position = AppUtilities.ListStates.IndexOf(Chr(255), position) + 2
                    stateText = Mid(AppUtilities.ListStates, position, 1)

                    ' Mid past the end of ListStates returns an empty string, so an item with no
                    ' stored state keeps the checked state it was added with.
                    If stateText IsNot Nothing AndAlso stateText.Length > 0 Then
                        ' CBool accepts numeric text such as "1" or "0". Any other character
                        ' throws, and the per-item Catch logs it before moving on to the next
                        ' item.
                        Dim isChecked As Boolean = CBool(Mid(AppUtilities.ListStates, position, 1))
                        found = False
                        For itemIndex = 0 To ConfigGuard.ItemCount - 1
                            listText = CStr(GetItemList().Items(itemIndex))
                            If listText.IndexOf(StringDecoder.Decode(-98507122)) > -1 Then
                                listText = Strings.Left(listText, listText.IndexOf(StringDecoder.Decode(-98507122))).Trim()
                            End If
                            If itemName = listText Then
                                found = True
                                Exit For
                            End If
                        Next
                        ' When nothing matches, itemIndex has run past the last index, so it is
                        ' used only when found is set.
                        If found Then
                            GetItemList().SetItemChecked(itemIndex, isChecked)
                        End If
                    End If
                Catch itemError As Exception
                    AppUtilities.WriteLog(AppUtilities.ErrorPrefix & itemError.TargetSite.Name & StringDecoder.Decode(-98506715) & itemError.Message, True, False)
                End Try
            Next
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
    End Sub
#End Region

End Class

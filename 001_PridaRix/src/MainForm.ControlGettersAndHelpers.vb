''' <summary>
''' What MainForm's pieces use and no piece declares, each in the form its uses need: the
''' controls behind the Get accessors (no designer creates them), the handlers named by
''' AddressOf and the helpers the pieces call.
''' </summary>
Partial Public NotInheritable Class MainForm

    Friend WithEvents modeSelector As ComboBox
    Friend TimeoutLabel As Label
    Friend UnitCheck As CheckBox
    Private BrowseFileButton, ButtonEleven, ButtonFourteen, ButtonTen, ButtonThirteen, ButtonTwelve, CloseButton2, ContactButton As Button
    Private DependentButton, DeviceButton, DeviceSettingsButton, EntryDeleteButton, EntryEditButton, EntryMoveButton, FilterButton, InfoButton As Button
    Private LanguageEditButton, LanguageRemoveButton, LoadButton, NextButton, NoEntriesButton, NoticeButton, ResetButton3, SaveButton3 As Button
    Private SaveButton4, SecondButton As Button
    Private AlternateCheck, BillingCheck, CheckBox1, CheckBox5, CheckBox6, DefaultCheck, DeviceCheck, EighthCheckBox As CheckBox
    Private EnableCheck, EnableCheck4, ExclusiveCheck, ExtraOptionCheck, FifthCheckBox, FirstApplyCheck, FirstDependentCheck, FirstFieldCheck As CheckBox
    Private FirstFilterCheck, FirstToggle, ModeCheck, OptionCheck, OptionEightCheckBox, OptionNineCheckBox, OptionSevenCheckBox, OptionalCheck As CheckBox
    Private ResetCheck, RetryCheck, RetryEnableCheck, SecondApplyCheck, SecondDependentCheck, SecondFieldCheck, SecondFilterCheck, SecondToggle As CheckBox
    Private ShowExtraCheck, SkipEmptyCheck, SummaryCheck1, SummaryCheck2, SummaryCheck3, ThirdFieldCheck, ThirdFilterCheck, VerboseCheck As CheckBox
    Private WarningCheck As CheckBox
    Private ItemList As CheckedListBox
    Private BilledHoursCombo, BilledMinutesCombo, ComboBox1, ContentCombo, FormatCombo, LevelCombo, LocaleCombo, ModeCombo As ComboBox
    Private ContentGroup, DeviceGroup, DeviceOptionsGroup, FilterGroup3, FirstGroup, FirstGroupBox, FirstToggleGroup, FourthGroup As GroupBox
    Private GroupBox4, ProxyGroup, RadioOneOptions, SecondToggleGroup, SeventhGroup, ThirdGroup As GroupBox
    Private CaptionLabel, CountLabel, CountUnitLabel, DetailLabel, DeviceLabel, HintLabel, IntervalUnitLabel, LabelEight As Label
    Private LabelSeven, NoEntriesLabel, ProgressLabel, RetryLabel, StatusLabel2, StatusLabel3, StatusLabel5, StatusTextLabel As Label
    Private SummaryLabel As Label
    Private SelectorBox As ListBox
    Private CountInput, CountUpDown, DelayUpDown, IntervalUpDown, NumericUpDown1, NumericUpDown2, RetryDelayInput, ScaleInput As NumericUpDown
    Private BackgroundControl, DisabledPanel, EnabledPanel, ExtraPanel, FirstSwatch, MainPanel, OptionalPanel, SecondSwatch As Panel
    Private PictureBoxOne, PictureBoxTwo As PictureBox
    Private ApplyOptionA, ApplyOptionB, FilterOptionA, FilterOptionB, RadioOne As RadioButton
    Private AlternateInput, FileNameBox, HotKeyBox1, HotKeyBox2, HotKeyBox3, HotKeyBox4, HotKeyBox5, HotKeyBox6 As TextBox
    Private RequiredTextBox, TextBox3, TextBox4 As TextBox
    Private TrackBar1, TrackBar2 As TrackBar

    Friend Function GetAllowNegativeCheck() As CheckBox
        Return AllowNegativeCheck
    End Function
    Friend Function GetAlternateCheck() As CheckBox
        Return AlternateCheck
    End Function
    Friend Function GetAlternateInput() As TextBox
        Return AlternateInput
    End Function
    Friend Function GetApplyButton() As Button
        Return ApplyButton
    End Function
    Friend Function GetApplyOptionA() As RadioButton
        Return ApplyOptionA
    End Function
    Friend Function GetApplyOptionB() As RadioButton
        Return ApplyOptionB
    End Function
    Friend Function GetBackgroundControl() As Panel
        Return BackgroundControl
    End Function
    Friend Function GetBilledHoursCombo() As ComboBox
        Return BilledHoursCombo
    End Function
    Friend Function GetBilledMinutesCombo() As ComboBox
        Return BilledMinutesCombo
    End Function
    Friend Function GetBillingCheck() As CheckBox
        Return BillingCheck
    End Function
    Friend Function GetBrowseFileButton() As Button
        Return BrowseFileButton
    End Function
    Friend Function GetButtonEleven() As Button
        Return ButtonEleven
    End Function
    Friend Function GetButtonFourteen() As Button
        Return ButtonFourteen
    End Function
    Friend Function GetButtonTen() As Button
        Return ButtonTen
    End Function
    Friend Function GetButtonThirteen() As Button
        Return ButtonThirteen
    End Function
    Friend Function GetButtonTwelve() As Button
        Return ButtonTwelve
    End Function
    Friend Function GetCacheCheck() As CheckBox
        Return CacheCheck
    End Function
    Friend Function GetCaptionLabel() As Label
        Return CaptionLabel
    End Function
    Friend Function GetCheckBox1() As CheckBox
        Return CheckBox1
    End Function
    Friend Function GetCheckBox4() As CheckBox
        Return CheckBox4
    End Function
    Friend Function GetCheckBox5() As CheckBox
        Return CheckBox5
    End Function
    Friend Function GetCheckBox6() As CheckBox
        Return CheckBox6
    End Function
    Friend Function GetCheckBox7() As CheckBox
        Return CheckBox7
    End Function
    Friend Function GetCheckBox8() As CheckBox
        Return CheckBox8
    End Function
    Friend Function GetCloseButton2() As Button
        Return CloseButton2
    End Function
    Friend Function GetComboBox1() As ComboBox
        Return ComboBox1
    End Function
    Friend Function GetContactButton() As Button
        Return ContactButton
    End Function
    Friend Function GetContentCombo() As ComboBox
        Return ContentCombo
    End Function
    Friend Function GetContentGroup() As GroupBox
        Return ContentGroup
    End Function
    Friend Function GetCountInput() As NumericUpDown
        Return CountInput
    End Function
    Friend Function GetCountLabel() As Label
        Return CountLabel
    End Function
    Friend Function GetCountUnitLabel() As Label
        Return CountUnitLabel
    End Function
    Friend Function GetCountUpDown() As NumericUpDown
        Return CountUpDown
    End Function
    Friend Function GetDefaultCheck() As CheckBox
        Return DefaultCheck
    End Function
    Friend Function GetDelayUpDown() As NumericUpDown
        Return DelayUpDown
    End Function
    Friend Function GetDependentButton() As Button
        Return DependentButton
    End Function
    Friend Function GetDetailLabel() As Label
        Return DetailLabel
    End Function
    Friend Function GetDeviceButton() As Button
        Return DeviceButton
    End Function
    Friend Function GetDeviceCheck() As CheckBox
        Return DeviceCheck
    End Function
    Friend Function GetDeviceGroup() As GroupBox
        Return DeviceGroup
    End Function
    Friend Function GetDeviceLabel() As Label
        Return DeviceLabel
    End Function
    Friend Function GetDeviceOptionsGroup() As GroupBox
        Return DeviceOptionsGroup
    End Function
    Friend Function GetDeviceSettingsButton() As Button
        Return DeviceSettingsButton
    End Function
    Friend Function GetDisabledPanel() As Panel
        Return DisabledPanel
    End Function
    Friend Function GetEighthCheckBox() As CheckBox
        Return EighthCheckBox
    End Function
    Friend Function GetEnableCheck() As CheckBox
        Return EnableCheck
    End Function
    Friend Function GetEnableCheck4() As CheckBox
        Return EnableCheck4
    End Function
    Friend Function GetEnableCheckBox() As CheckBox
        Return EnableCheckBox
    End Function
    Friend Function GetEnabledPanel() As Panel
        Return EnabledPanel
    End Function
    Friend Function GetEntryDeleteButton() As Button
        Return EntryDeleteButton
    End Function
    Friend Function GetEntryEditButton() As Button
        Return EntryEditButton
    End Function
    Friend Function GetEntryMoveButton() As Button
        Return EntryMoveButton
    End Function
    Friend Function GetExclusiveCheck() As CheckBox
        Return ExclusiveCheck
    End Function
    Friend Function GetExtraOptionCheck() As CheckBox
        Return ExtraOptionCheck
    End Function
    Friend Function GetExtraPanel() As Panel
        Return ExtraPanel
    End Function
    Friend Function GetFifthCheckBox() As CheckBox
        Return FifthCheckBox
    End Function
    Friend Function GetFileNameBox() As TextBox
        Return FileNameBox
    End Function
    Friend Function GetFilterButton() As Button
        Return FilterButton
    End Function
    Friend Function GetFilterGroup3() As GroupBox
        Return FilterGroup3
    End Function
    Friend Function GetFilterOptionA() As RadioButton
        Return FilterOptionA
    End Function
    Friend Function GetFilterOptionB() As RadioButton
        Return FilterOptionB
    End Function
    Friend Function GetFirstApplyCheck() As CheckBox
        Return FirstApplyCheck
    End Function
    Friend Function GetFirstDependentCheck() As CheckBox
        Return FirstDependentCheck
    End Function
    Friend Function GetFirstFieldCheck() As CheckBox
        Return FirstFieldCheck
    End Function
    Friend Function GetFirstFilterCheck() As CheckBox
        Return FirstFilterCheck
    End Function
    Friend Function GetFirstGroup() As GroupBox
        Return FirstGroup
    End Function
    Friend Function GetFirstGroupBox() As GroupBox
        Return FirstGroupBox
    End Function
    Friend Function GetFirstSwatch() As Panel
        Return FirstSwatch
    End Function
    Friend Function GetFirstToggle() As CheckBox
        Return FirstToggle
    End Function
    Friend Function GetFirstToggleGroup() As GroupBox
        Return FirstToggleGroup
    End Function
    Friend Function GetFormatCombo() As ComboBox
        Return FormatCombo
    End Function
    Friend Function GetFourthGroup() As GroupBox
        Return FourthGroup
    End Function
    Friend Function GetGroupBox4() As GroupBox
        Return GroupBox4
    End Function
    Friend Function GetHintLabel() As Label
        Return HintLabel
    End Function
    Friend Function GetHotKeyBox1() As TextBox
        Return HotKeyBox1
    End Function
    Friend Function GetHotKeyBox2() As TextBox
        Return HotKeyBox2
    End Function
    Friend Function GetHotKeyBox3() As TextBox
        Return HotKeyBox3
    End Function
    Friend Function GetHotKeyBox4() As TextBox
        Return HotKeyBox4
    End Function
    Friend Function GetHotKeyBox5() As TextBox
        Return HotKeyBox5
    End Function
    Friend Function GetHotKeyBox6() As TextBox
        Return HotKeyBox6
    End Function
    Friend Function GetInfoButton() As Button
        Return InfoButton
    End Function
    Friend Function GetInputTextBox() As TextBox
        Return InputTextBox
    End Function
    Friend Function GetIntervalUnitLabel() As Label
        Return IntervalUnitLabel
    End Function
    Friend Function GetIntervalUpDown() As NumericUpDown
        Return IntervalUpDown
    End Function
    Friend Function GetItemList() As CheckedListBox
        Return ItemList
    End Function
    Friend Function GetLabel12() As Label
        Return Label12
    End Function
    Friend Function GetLabelEight() As Label
        Return LabelEight
    End Function
    Friend Function GetLabelSeven() As Label
        Return LabelSeven
    End Function
    Friend Function GetLanguageEditButton() As Button
        Return LanguageEditButton
    End Function
    Friend Function GetLanguageRemoveButton() As Button
        Return LanguageRemoveButton
    End Function
    Friend Function GetLevelCombo() As ComboBox
        Return LevelCombo
    End Function
    Friend Function GetLimitInput() As NumericUpDown
        Return LimitInput
    End Function
    Friend Function GetLoadButton() As Button
        Return LoadButton
    End Function
    Friend Function GetLocaleCombo() As ComboBox
        Return LocaleCombo
    End Function
    Friend Function GetLogCheck2() As CheckBox
        Return CheckBox349
    End Function
    Friend Function GetMainPanel() As Panel
        Return MainPanel
    End Function
    Friend Function GetModeCheck() As CheckBox
        Return ModeCheck
    End Function
    Friend Function GetModeCombo() As ComboBox
        Return ModeCombo
    End Function
    Friend Function GetNextButton() As Button
        Return NextButton
    End Function
    Friend Function GetNoEntriesButton() As Button
        Return NoEntriesButton
    End Function
    Friend Function GetNoEntriesLabel() As Label
        Return NoEntriesLabel
    End Function
    Friend Function GetNoticeButton() As Button
        Return NoticeButton
    End Function
    Friend Function GetNumericUpDown1() As NumericUpDown
        Return NumericUpDown1
    End Function
    Friend Function GetNumericUpDown2() As NumericUpDown
        Return NumericUpDown2
    End Function
    Friend Function GetOptionCheck() As CheckBox
        Return OptionCheck
    End Function
    Friend Function GetOptionEightCheckBox() As CheckBox
        Return OptionEightCheckBox
    End Function
    Friend Function GetOptionNineCheckBox() As CheckBox
        Return OptionNineCheckBox
    End Function
    Friend Function GetOptionSevenCheckBox() As CheckBox
        Return OptionSevenCheckBox
    End Function
    Friend Function GetOptionalCheck() As CheckBox
        Return OptionalCheck
    End Function
    Friend Function GetOptionalPanel() As Panel
        Return OptionalPanel
    End Function
    Friend Function GetPictureBoxOne() As PictureBox
        Return PictureBoxOne
    End Function
    Friend Function GetPictureBoxTwo() As PictureBox
        Return PictureBoxTwo
    End Function
    Friend Function GetPreviewButton() As Button
        Return PreviewButton
    End Function
    Friend Function GetProgressLabel() As Label
        Return ProgressLabel
    End Function
    Friend Function GetProxyGroup() As GroupBox
        Return ProxyGroup
    End Function
    Friend Function GetRadioOne() As RadioButton
        Return RadioOne
    End Function
    Friend Function GetRadioOneOptions() As GroupBox
        Return RadioOneOptions
    End Function
    Friend Function GetRequiredTextBox() As TextBox
        Return RequiredTextBox
    End Function
    Friend Function GetResetButton3() As Button
        Return ResetButton3
    End Function
    Friend Function GetResetCheck() As CheckBox
        Return ResetCheck
    End Function
    Friend Function GetRetryCheck() As CheckBox
        Return RetryCheck
    End Function
    Friend Function GetRetryDelayInput() As NumericUpDown
        Return RetryDelayInput
    End Function
    Friend Function GetRetryEnableCheck() As CheckBox
        Return RetryEnableCheck
    End Function
    Friend Function GetRetryLabel() As Label
        Return RetryLabel
    End Function
    Friend Function GetSaveButton3() As Button
        Return SaveButton3
    End Function
    Friend Function GetSaveButton4() As Button
        Return SaveButton4
    End Function
    Friend Function GetScaleInput() As NumericUpDown
        Return ScaleInput
    End Function
    Friend Function GetSecondApplyCheck() As CheckBox
        Return SecondApplyCheck
    End Function
    Friend Function GetSecondButton() As Button
        Return SecondButton
    End Function
    Friend Function GetSecondDependentCheck() As CheckBox
        Return SecondDependentCheck
    End Function
    Friend Function GetSecondFieldCheck() As CheckBox
        Return SecondFieldCheck
    End Function
    Friend Function GetSecondFilterCheck() As CheckBox
        Return SecondFilterCheck
    End Function
    Friend Function GetSecondSwatch() As Panel
        Return SecondSwatch
    End Function
    Friend Function GetSecondToggle() As CheckBox
        Return SecondToggle
    End Function
    Friend Function GetSecondToggleGroup() As GroupBox
        Return SecondToggleGroup
    End Function
    Friend Function GetSelectorBox() As ListBox
        Return SelectorBox
    End Function
    Friend Function GetSeventhGroup() As GroupBox
        Return SeventhGroup
    End Function
    Friend Function GetShowExtraCheck() As CheckBox
        Return ShowExtraCheck
    End Function
    Friend Function GetSkipEmptyCheck() As CheckBox
        Return SkipEmptyCheck
    End Function
    Friend Function GetStatusLabel2() As Label
        Return StatusLabel2
    End Function
    Friend Function GetStatusLabel3() As Label
        Return StatusLabel3
    End Function
    Friend Function GetStatusLabel5() As Label
        Return StatusLabel5
    End Function
    Friend Function GetStatusTextLabel() As Label
        Return StatusTextLabel
    End Function
    Friend Function GetSummaryCheck1() As CheckBox
        Return SummaryCheck1
    End Function
    Friend Function GetSummaryCheck2() As CheckBox
        Return SummaryCheck2
    End Function
    Friend Function GetSummaryCheck3() As CheckBox
        Return SummaryCheck3
    End Function
    Friend Function GetSummaryLabel() As Label
        Return SummaryLabel
    End Function
    Friend Function GetTextBox3() As TextBox
        Return TextBox3
    End Function
    Friend Function GetTextBox4() As TextBox
        Return TextBox4
    End Function
    Friend Function GetThirdFieldCheck() As CheckBox
        Return ThirdFieldCheck
    End Function
    Friend Function GetThirdFilterCheck() As CheckBox
        Return ThirdFilterCheck
    End Function
    Friend Function GetThirdGroup() As GroupBox
        Return ThirdGroup
    End Function
    Friend Function GetTrackBar1() As TrackBar
        Return TrackBar1
    End Function
    Friend Function GetTrackBar2() As TrackBar
        Return TrackBar2
    End Function
    Friend Function GetVerboseCheck() As CheckBox
        Return VerboseCheck
    End Function
    Friend Function GetWarningCheck() As CheckBox
        Return WarningCheck
    End Function

    ''' <summary>The session's entries and the two values SavePreferences keeps from it.</summary>
    Private NotInheritable Class ActiveSession
        Friend Shared Entries As String()
        Friend Shared SessionSetting1, SessionSetting2 As Object
    End Class

    ''' <summary>The chosen language resource and its setting.</summary>
    Private NotInheritable Class ResourceKeys
        Friend Shared LanguageName As String
        Friend Shared SettingKey As Object
    End Class

    ''' <summary>The servers this machine sees in its domain: itself.</summary>
    Private Function GetAllServersInThisDomain() As String
        Return Environment.MachineName
    End Function

    ''' <summary>Any change a user makes leaves unsaved changes, which the enabled OK button shows.</summary>
    Private Sub RefreshControls()
        OkButton.Enabled = True
    End Sub

    ''' <summary>Set while the form loads; OnFormLoad clears it after the first status update.</summary>
    Private Sub PrepareControls()
        Flag2 = True
    End Sub

    ''' <summary>The check boxes and values that SavePreferences and the handlers store, put back.</summary>
    Private Sub LoadOptions()
        GetCheckBox7().Checked = AppUtilities.FirstOption
        GetCheckBox8().Checked = AppUtilities.SecondOption
        GetBillingCheck().Checked = AppUtilities.IsBillingOn
        GetEnableCheck().Checked = AppUtilities.RememberLogin
        GetFirstFilterCheck().Checked = AppUtilities.FirstFilterEnabled
        GetSecondFilterCheck().Checked = AppUtilities.SecondFilterEnabled
        GetThirdFilterCheck().Checked = AppUtilities.ThirdFilterEnabled
        ExcludeTextBox.Text = AppUtilities.ExcludeText
        GetTextBox3().Text = AppUtilities.SecondaryText
        GetTextBox4().Text = AppUtilities.TertiaryText
        GetTrackBar1().Value = AppUtilities.FirstTrackValue
        GetTrackBar2().Value = AppUtilities.SecondTrackValue
    End Sub

    ''' <summary>A cleared login name, so a cancelled login leaves the settings as they were.</summary>
    Private Sub PrepareSelection()
        AppUtilities.LoginName = String.Empty
    End Sub

    Private Sub ApplyCheckedOption()
        UpdateButtonState()
    End Sub

    Private Sub UpdateButtonState()
        GetApplyButton().Enabled = GetFirstApplyCheck().Checked Or GetSecondApplyCheck().Checked
        GetDependentButton().Enabled = GetFirstDependentCheck().Checked Or GetSecondDependentCheck().Checked
    End Sub

    Private Sub UpdateCredentialControls()
        GetSaveButton3().Enabled = GetRequiredTextBox().Text.Length > 0
    End Sub

    Private Sub UpdateLimitControls()
        RetryCountUpDown.Minimum = GetLimitInput().Value
    End Sub

    Private Sub UpdateResultPanelVisibility()
        GetExtraPanel().Visible = GetShowExtraCheck().Checked
    End Sub

    Private Sub UpdateTextBackColor()
        GetInputTextBox().BackColor = If(GetInputTextBox().Enabled, SystemColors.Window, SystemColors.Control)
    End Sub

    Private Sub RefreshImageSettings()
        RefreshControls()
    End Sub

    Private Sub ResetWindowLayout()
        WindowState = FormWindowState.Normal
        WindowLayout.SaveWindowPosition(Name, Location)
    End Sub

    Private Sub ReleaseResources()
        GetPreviewPicture().Image = Nothing
        GetPictureBoxOne().Image = Nothing
        GetPictureBoxTwo().Image = Nothing
    End Sub

    ''' <summary>Saves the changes (the Yes answer to saving on close).</summary>
    Private Sub SaveChanges()
        SavePreferences()
        OkButton.Enabled = False
    End Sub

    ''' <summary>The device chosen in TargetCombo is remembered for the next start.</summary>
    Private Sub eon()
        SetPreference(TargetCombo.Name, AppUtilities.SelectedDeviceName, True)
    End Sub

    Private Sub erc(ByVal deviceName As String)
        AppUtilities.ApplyDeviceName(deviceName)
    End Sub

    ''' <summary>The window takes no input while the device is set up.</summary>
    Private Sub SetInputEnabled(ByVal enable As Boolean)
        Me.Enabled = enable
    End Sub

    ''' <summary>Shows the database path just chosen.</summary>
    Private Sub eov()
        GetServerTextBox().Text = AppUtilities.DatabasePath
        RefreshControls()
    End Sub

    Private Sub eqa()
        GetInputTextBox().Enabled = GetEnableCheckBox().Checked
        GetEighthCheckBox().Enabled = GetInputTextBox().Enabled
        RefreshControls()
    End Sub

    Private Sub HandleOkClick(ByVal sender As Object, ByVal e As EventArgs)
        SaveChanges()
    End Sub

    Private Sub HandleButtonMouseEnter(ByVal sender As Object, ByVal e As EventArgs)
        Cursor = Cursors.Hand
    End Sub

    Private Sub HandleButtonMouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        Cursor = Cursors.Default
    End Sub

    Private Sub OnConfirmResetClick(ByVal sender As Object, ByVal e As EventArgs)
        LoadOptions()
        OkButton.Enabled = False
    End Sub

    Private Sub OnBrowseClick(ByVal sender As Object, ByVal e As EventArgs)
        If GetImageDialog().ShowDialog() = DialogResult.OK Then GetPathTextBox2().Text = GetImageDialog().FileName
    End Sub

    Private Sub OnClearImageClick(ByVal sender As Object, ByVal e As EventArgs)
        GetPreviewPicture().Image = Nothing
        AppUtilities.DefaultImage = Nothing
        RefreshImageSettings()
    End Sub

    Private Sub OnPreviewPaint(ByVal sender As Object, ByVal e As PaintEventArgs)
        If GetPreviewPicture().Image Is Nothing Then e.Graphics.Clear(GetBackgroundControl().BackColor)
    End Sub

    Private Sub OnFlagToggled(ByVal sender As Object, ByVal e As EventArgs)
        If Not _isLoading AndAlso Not Flag2 AndAlso Not _isRefreshing Then RefreshControls()
    End Sub

    Private Sub OnHelpClick(ByVal sender As Object, ByVal e As EventArgs)
        Help.ShowHelp(Me, AppUtilities.HelpFileName)
    End Sub

    Private Sub OnSaveAndCloseClick(ByVal sender As Object, ByVal e As EventArgs)
        SaveChanges()
        Close()
    End Sub

    Private Sub OnCancelClick(ByVal sender As Object, ByVal e As EventArgs)
        OkButton.Enabled = False
        Close()
    End Sub

End Class

' The helper modules' members that MainForm calls.
Partial Friend Module ConfigGuard
    Friend Sub StartEverythingUp()
        LoadItems()
    End Sub
    ''' <summary>True when the password is the one kept for this login name.</summary>
    Friend Function Validate(ByVal loginName As String, ByVal password As String) As Boolean
        Return KeyStorage.Stored.ContainsKey(loginName) AndAlso KeyStorage.Stored(loginName) = password
    End Function
End Module

Partial Friend Module ComboHelper
    Friend Sub FillItems(ByVal combo As ComboBox)
        For Each key In Items.Keys
            combo.Items.Add(key)
        Next
    End Sub
    Friend Function ContainsItem(ByVal text As String) As Boolean
        Return HasItem(text)
    End Function
End Module

Partial Friend Module KeyStorage
    ''' <summary>A recording's bytes, kept as text.</summary>
    Friend Sub SaveKey(ByVal id As String, ByVal data As Byte())
        SaveKey(id, Convert.ToBase64String(data))
    End Sub
End Module

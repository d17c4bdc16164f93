' Loads and closes the form, and turns the number typed in the input box into a result shown in a
' separate box. On load it checks a registration condition and picks the entry or list panel. It
' also reads a capability bitmask from a late-bound automation engine to set a group of pending
' flags, and restores trackbar values and colors from user preferences. Closing saves those values
' and the window position and clears shared search state in AppUtilities. Leaving the input box
' runs RunLookup, which tries rewritten forms of the number through TryLookupCode and falls back
' to ApplyButtonResult when none matches.
Imports Microsoft.VisualBasic.CompilerServices

Partial Public NotInheritable Class ImageEditorForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' True while HandleFormLoad runs, so HandleSearchTextLeave ignores focus changes caused by
    ''' load code; it is cleared after the Try block, so an exception inside load still clears it,
    ''' but the early Exit Sub in the registration check returns before that.
    ''' </summary>
    Private IsLoading As Boolean
    ''' <summary>
    ''' Set only after the engine capability query returns 0 and the trackbars were filled from
    ''' preferences; HandleFormClosing writes the trackbar preferences only when it is True, so
    ''' designer defaults are not saved over stored values.
    ''' </summary>
    Private TrackBarsRestored As Boolean

    Private Sub HandleFormLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            IsLoading = True
            Dim dDatum As Date
            dDatum = Now
            ' The deadline starts one day ahead; HandleFormClosing sets it back to Now as its last
            ' step.
            AppUtilities.TimeoutDeadline = dDatum.AddDays(1)
            AppUtilities.AutomationFactory.OwnerForm = Me
            ' The position is keyed by the form name, the same key HandleFormClosing uses when
            ' saving it.
            Me.Location = WindowLayout.LoadWindowPosition(Me.Name)
            ' The form stays open only if the user is registered or StatusText starts with the
            ' given prefix; otherwise a message is shown, DialogResult is reset and the form
            ' closes before any other setup runs.
            If Not (AppUtilities.IsRegistered Or AppUtilities.StatusText.StartsWith(StringDecoder.Decode(-98503829))) Then
                MsgBox(DefaultFileName, MsgBoxStyle.Information, StringDecoder.Decode(-98529586))
                Me.DialogResult = DialogResult.None
                Me.Close()
                Exit Sub
            End If
            IsSuspended = False
            StatusMessage = String.Empty
            ' Both panel methods set IsInitialized themselves, so the value read from
            ' StartInEntryMode ends up matching the panel shown.
            IsInitialized = AppUtilities.StartInEntryMode
            If IsInitialized Then
                ShowEntryPanel()
            Else
                ShowListPanel()
            End If

            If AppUtilities.IsEnabled Then
                ' get the caps --------------------------------------------------------------------
                Dim capsProvider As Object = CallByName(AppUtilities.AutomationFactory.Engine, StringDecoder.Decode(-98529559), CallType.Get)
                Dim portSettings As Object = CallByName(AppUtilities.AutomationFactory.Engine, StringDecoder.Decode(-98529650), CallType.Get)
                Dim callArguments() As Object = {CallByName(portSettings, StringDecoder.Decode(-98529615), CallType.Get), LineCapStyle}
                Dim copyBack() As Boolean = {True, True}
                ' NewLateBinding marks each copyBack entry to tell whether that argument was bound
                ' ByRef, so the two checks below store any updated value back: the first into the
                ' port-settings property, the second into LineCapStyle.
                Dim capsResult As Object = NewLateBinding.LateGet(capsProvider, Nothing, StringDecoder.Decode(-98529636), callArguments, Nothing, Nothing, copyBack)
                If copyBack(0) Then
                    CallByName(portSettings, StringDecoder.Decode(-98529615), CallType.Let, callArguments(0))
                End If
                If copyBack(1) Then
                    LineCapStyle = CType(callArguments(1), DorroNo.TxLineCaps)
                End If

                ' A result of 0 is taken as success and the bits of LineCapStyle become flags; for
                ' example 513 (1 + 512) sets PendingFlag1 and PendingFlag2, so PendingFlag6 and
                ' PendingFlag12 are True, while PendingFlag11 stays False unless 65536, 16384,
                ' 32768 or 8192 is also set.
                If CInt(capsResult) = 0 Then
                    PendingFlag1 = (1 And LineCapStyle) <> 0
                    PendingFlag2 = (512 And LineCapStyle) <> 0
                    PendingFlag3 = (128 And LineCapStyle) <> 0
                    PendingFlag4 = (256 And LineCapStyle) <> 0
                    PendingFlag5 = (64 And LineCapStyle) <> 0
                    PendingFlag6 = PendingFlag2 OrElse PendingFlag3 OrElse PendingFlag4 OrElse PendingFlag5

                    PendingFlag7 = (65536 And LineCapStyle) <> 0
                    PendingFlag8 = (16384 And LineCapStyle) <> 0
                    PendingFlag9 = (32768 And LineCapStyle) <> 0
                    PendingFlag10 = (8192 And LineCapStyle) <> 0
                    PendingFlag11 = PendingFlag7 OrElse PendingFlag8 OrElse PendingFlag9 OrElse PendingFlag10

                    PendingFlag12 = PendingFlag6 OrElse PendingFlag11

                    ' PendingFlag15 needs either 1024 or 131072, PendingFlag17 either 2048 or
                    ' 262144, and PendingFlag16 needs both of them.
                    PendingFlag15 = (1024 And LineCapStyle) <> 0 OrElse (131072 And LineCapStyle) <> 0
                    PendingFlag17 = (2048 And LineCapStyle) <> 0 OrElse (262144 And LineCapStyle) <> 0
                    PendingFlag16 = PendingFlag15 AndAlso PendingFlag17

                    ' Each preference uses the trackbar's current value as its default, so a
                    ' missing key leaves the designer value; a stored value outside the trackbar
                    ' range makes Value throw, and the outer Catch then skips the rest of load.
                    GetBrightnessTrackBar().Value = CInt(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98529626), GetBrightnessTrackBar().Value))
                    GetContrastTrackBar().Value = CInt(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98529953), GetContrastTrackBar().Value))
                    GetSharpnessTrackBar().Value = CInt(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98529974), GetSharpnessTrackBar().Value))
                    TrackBarsRestored = True
                    ' The restored values go back to the engine: brightness to two objects,
                    ' contrast to two and sharpness to one.
                    CallByName(CallByName(AppUtilities.AutomationFactory.Engine, StringDecoder.Decode(-98529951), CallType.Get), StringDecoder.Decode(-98530028), CallType.Let, GetBrightnessTrackBar().Value)
                    CallByName(CallByName(AppUtilities.AutomationFactory.Engine, StringDecoder.Decode(-98530034), CallType.Get), StringDecoder.Decode(-98529999), CallType.Let, GetBrightnessTrackBar().Value)
                    CallByName(CallByName(AppUtilities.AutomationFactory.Engine, StringDecoder.Decode(-98529836), CallType.Get), StringDecoder.Decode(-98529825), CallType.Let, GetContrastTrackBar().Value)
                    CallByName(CallByName(AppUtilities.AutomationFactory.Engine, StringDecoder.Decode(-98529845), CallType.Get), StringDecoder.Decode(-98529794), CallType.Let, GetContrastTrackBar().Value)
                    CallByName(CallByName(AppUtilities.AutomationFactory.Engine, StringDecoder.Decode(-98529813), CallType.Get), StringDecoder.Decode(-98529890), CallType.Let, GetSharpnessTrackBar().Value)
                    GetResetButton().Text = StringDecoder.Decode(-98530809)
                    GetToggleButton().Text = StringDecoder.Decode(-98530809)
                    GetApplyButton().Text = StringDecoder.Decode(-98530809)
                    RefreshCapsDisplay()
                Else
                    PendingFlag6 = False
                    PendingFlag11 = False
                    PendingFlag12 = False
                    PendingFlag15 = False
                    PendingFlag17 = False
                    PendingFlag16 = False
                End If
            End If
            ' The contrast group is hidden for any device model whose name contains the given
            ' substring.
            If AppUtilities.IsEnabled AndAlso AppUtilities.DeviceModel.Contains(StringDecoder.Decode(-98529867)) Then
                GetContrastGroup().Visible = False
            End If
            LoadPreferences()
            AppUtilities.ActiveIndex = 0
            GetOptionCheckBox().Checked = AppUtilities.OptionChecked
            AppUtilities.LastInput = String.Empty
            AppUtilities.LookupResult = String.Empty
            AppUtilities.IsDirty = False
            ' The options and path groups are enabled only when IsEnabled, IsDeviceActive and
            ' ShouldRetry are all True.
            GetOptionsGroup().Enabled = AppUtilities.IsEnabled And AppUtilities.IsDeviceActive And AppUtilities.ShouldRetry
            GetPathGroup().Enabled = AppUtilities.IsEnabled And AppUtilities.IsDeviceActive And AppUtilities.ShouldRetry

            ' The mode panel uses the same StatusText prefix test as the registration check and
            ' also requires the Kiosk section.
            GetModePanel().Visible = AppUtilities.StatusText.StartsWith(StringDecoder.Decode(-98503829)) And AppUtilities.ActiveSection = AppUtilities.ReportSection.Kiosk

            ' restore last used colors
            Dim tmpColor As Color = PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98530219), AppUtilities.DisplayForeColor)
            AppUtilities.DisplayForeColor = tmpColor

            tmpColor = PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98530186), AppUtilities.DisplayBackColor)
            AppUtilities.DisplayBackColor = tmpColor

            tmpColor = PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98530281), AppUtilities.PanelBackColor)
            AppUtilities.PanelBackColor = tmpColor

            ' then apply it
            GetDisplayLabel().ForeColor = AppUtilities.DisplayForeColor
            GetDisplayLabel().BackColor = AppUtilities.DisplayBackColor
            GetDisplayPanel().BackColor = AppUtilities.PanelBackColor

            ApplyThemeToControls()
            AppUtilities.ResetTimestamps()
            ' The mode button caption changes if any of the three modes is on; otherwise it keeps
            ' its designer text.
            If AppUtilities.IsPrefixedNumberMode Or AppUtilities.IsExtendedDialingEnabled Or AppUtilities.HasImportData Then
                GetModeButton().Text = StringDecoder.Decode(-98530255)
            End If

        Catch exc As Exception
            ' The log line joins the error prefix, the failing method's name from TargetSite, a
            ' separator and the message.
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & exc.TargetSite.Name & StringDecoder.Decode(-98506715) & exc.Message, True, False)
        End Try
        IsLoading = False

    End Sub

    Private Sub HandleFormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Search state is cleared first so no pending lookup result survives into the next
            ' time the form opens.
            AppUtilities.SearchActive = False
            AppUtilities.SearchQueued = False
            AppUtilities.PendingResult = String.Empty
            AppUtilities.StatusText = String.Empty
            AppUtilities.LastInput = String.Empty
            ' The form is hidden before the saves so the rest of the shutdown runs out of sight.
            Me.Hide()
            ' The current entry is saved only while ExtraButton shows the given caption.
            If ExtraButton.Text = StringDecoder.Decode(-98530272) Then
                SaveCurrentEntry()
            End If
            If TrackBarsRestored Then
                PridaRix.modUserPreferences.SetPreference(StringDecoder.Decode(-98529626), GetBrightnessTrackBar().Value, True)
                PridaRix.modUserPreferences.SetPreference(StringDecoder.Decode(-98529953), GetContrastTrackBar().Value, True)
                PridaRix.modUserPreferences.SetPreference(StringDecoder.Decode(-98529974), GetSharpnessTrackBar().Value, True)
            End If
            ' SavePreferences runs after the SetPreference calls, so the trackbar values go into
            ' the same save.
            PridaRix.modUserPreferences.SavePreferences(String.Empty)
            GetResetButton().Text = StringDecoder.Decode(-98530809)
            GetToggleButton().Text = StringDecoder.Decode(-98530809)
            GetApplyButton().Text = StringDecoder.Decode(-98530809)
            ResetDisplay()
            ' A sync runs only when the form is suspended, SyncOnClose is set, and the last
            ' command is non-empty and matches neither of two values, compared in upper case.
            If IsSuspended AndAlso AppUtilities.LastCommand.ToUpper() <> StringDecoder.Decode(-98530092) AndAlso AppUtilities.LastCommand.ToUpper() <> StringDecoder.Decode(-98530087) AndAlso AppUtilities.LastCommand.Length > 0 AndAlso AppUtilities.SyncOnClose Then
                DataSync.RunSync()
            End If
        Catch exc As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & exc.TargetSite.Name & StringDecoder.Decode(-98506715) & exc.Message, True, False)
        End Try
        ' This runs outside the Try, so the position is saved even if an earlier step threw.
        WindowLayout.SaveWindowPosition(Me.Name, Location)

        AppUtilities.TimeoutDeadline = Now

    End Sub

    Private Sub HandleFormActivated(sender As Object, e As EventArgs)
        Dim windowHandle As IntPtr
        Try
            windowHandle = Me.Handle
            ' The window is activated with True, brought to front, messages are pumped with
            ' DoEvents, then activated again with False; the handle is read again each time and
            ' any exception is ignored.
            AppUtilities.ActivateWindow(windowHandle.ToInt64(), True)
            Me.BringToFront()
            Application.DoEvents()
            windowHandle = Me.Handle
            AppUtilities.ActivateWindow(windowHandle.ToInt64(), False)
        Catch
        End Try
    End Sub

    Private Sub HandleSearchTextLeave(sender As Object, e As EventArgs)
        If Not IsLoading Then
            ' When the input equals StatusText the lookup runs at once and returns, skipping the
            ' button update and the LastInput update.
            If AppUtilities.StatusText = GetInputTextBox().Text Then
                RunLookup()
                Exit Sub
            End If

            Try
                UpdateSearchButtons()
                ' Empty text or the given trimmed value clears the result box; otherwise a lookup
                ' runs only when not committed and the untrimmed text is longer than 6 characters,
                ' so "1234567" runs one and "123456" does not.
                If GetInputTextBox().Text.Length = 0 Or Trim(GetInputTextBox().Text) = StringDecoder.Decode(-98528418) Then
                    GetSeventeenthInput().Text = String.Empty
                ElseIf Not IsCommitted AndAlso GetInputTextBox().Text.Length > 6 Then
                    RunLookup()
                End If
                AppUtilities.LastInput = GetInputTextBox().Text
                GetInputTextBox().Focus()
            Catch exc As Exception
                AppUtilities.WriteLog(AppUtilities.ErrorPrefix & exc.TargetSite.Name & StringDecoder.Decode(-98506715) & exc.Message, True, False)
            End Try
        End If
    End Sub

    Private Sub UpdateSearchButtons()
        Try
            ' Only acts while ExtraButton shows the given caption: empty or placeholder input
            ' disables it, and any other text enables it and refreshes the suggestions.
            If GetInputTextBox().Text = String.Empty Or Trim(GetInputTextBox().Text) = StringDecoder.Decode(-98528418) Then
                If ExtraButton.Text = StringDecoder.Decode(-98532656) Then
                    ExtraButton.Enabled = False
                End If

            ElseIf ExtraButton.Text = StringDecoder.Decode(-98532656) Then
                ExtraButton.Enabled = True
                RefreshSuggestions()
            End If

            ' The browse button is always enabled for the placeholder text; otherwise it follows
            ' ExtraButton.Enabled.
            If ExtraButton.Text = StringDecoder.Decode(-98532656) Then
                If Trim(GetInputTextBox().Text) = StringDecoder.Decode(-98528418) Then
                    GetBrowseButton().Enabled = True
                Else
                    GetBrowseButton().Enabled = ExtraButton.Enabled
                End If
            End If

        Catch exc As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & exc.TargetSite.Name & StringDecoder.Decode(-98506715) & exc.Message, True, False)
        End Try
    End Sub

    Private Sub RunLookup()
        ' A pending result takes priority and is consumed, so it is shown exactly once.
        If AppUtilities.PendingResult.Length > 0 Then
            GetSeventeenthInput().Text = AppUtilities.PendingResult
            AppUtilities.PendingResult = String.Empty
            Exit Sub
        End If
        AppUtilities.LookupResult = String.Empty
        Dim inputNumber As String = GetInputTextBox().Text.Trim
        Try
            ' Candidates are tried in order and the first hit exits the Try; for the 7-character
            ' input "5551234", the number is tried as it is and then with MobilePrefixes in front.
            If inputNumber.Length > 6 Then
                If TryLookupCode(inputNumber) Then
                    Exit Try
                End If

                If inputNumber.Length = 7 Then
                    If TryLookupCode(AppUtilities.MobilePrefixes & inputNumber) Then
                        Exit Try
                    End If
                End If

                ' The length guard matters because StartsWith with an empty prefix is True, and
                ' stripping it would only repeat the first attempt.
                If inputNumber.Length > 9 AndAlso AppUtilities.MobilePrefixes.Length > 0 Then
                    If inputNumber.StartsWith(AppUtilities.MobilePrefixes) Then
                        If TryLookupCode(inputNumber.Remove(0, AppUtilities.MobilePrefixes.Length)) Then
                            Exit Try
                        End If
                    End If
                End If

                ' A 10-character number gets the given prefix added; an 11-character number that
                ' starts with it loses exactly one leading character.
                If inputNumber.Length = 10 Then
                    If Not inputNumber.StartsWith(StringDecoder.Decode(-98523048)) Then
                        If TryLookupCode(StringDecoder.Decode(-98523048) & inputNumber) Then
                            Exit Try
                        End If
                    End If
                End If

                If inputNumber.Length = 11 Then
                    If inputNumber.StartsWith(StringDecoder.Decode(-98523048)) Then
                        If TryLookupCode(inputNumber.Remove(0, 1)) Then
                            Exit Try
                        End If
                    End If
                End If

                ' The area prefix is stripped only when it differs from the prefix handled above,
                ' and the shortened number must still be longer than 6 characters.
                If AppUtilities.AreaPrefix.Length > 0 Then
                    If AppUtilities.AreaPrefix <> StringDecoder.Decode(-98523048) Then
                        If inputNumber.StartsWith(AppUtilities.AreaPrefix) Then
                            Dim shortNumber As String

                            shortNumber = inputNumber.Remove(0, AppUtilities.AreaPrefix.Length)
                            If shortNumber.Length > 6 Then
                                If TryLookupCode(shortNumber) Then
                                    Exit Try
                                End If
                            End If

                        End If
                    End If
                End If
                If AppUtilities.TrunkPrefix.Length > 0 Then
                    If inputNumber.StartsWith(AppUtilities.TrunkPrefix) Then
                        Dim shortNumber As String

                        shortNumber = inputNumber.Remove(0, AppUtilities.TrunkPrefix.Length)
                        If shortNumber.Length > 6 Then
                            If TryLookupCode(shortNumber) Then
                                Exit Try
                            End If
                        End If

                    End If
                End If
            End If

            ' Reached only when every candidate missed or the input had 6 characters or fewer,
            ' because a hit leaves through Exit Try.
            ApplyButtonResult()
        Catch exc As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & exc.TargetSite.Name & StringDecoder.Decode(-98506715) & exc.Message, True, False)
        End Try
        ' The result box always receives LookupResult, which stays empty when nothing matched.
        GetSeventeenthInput().Text = AppUtilities.LookupResult
    End Sub

    Private Function TryLookupCode(number As String) As Boolean
        Dim record As AppUtilities.ChannelRecord
        Dim altNumber As String
        ' IsUpdating is set to False during the fetches and restored afterwards, on the normal
        ' path and again in the Catch.
        Dim savedUpdating As Boolean = AppUtilities.IsUpdating
        AppUtilities.IsUpdating = False
        Try
            record = RecordStore.FetchRecord(number)
            If record.ResultText.Length > 0 Then
                AppUtilities.LookupResult = record.ResultText
                Exit Try
            End If

            ' After the exact number misses, it is reduced to the allowed characters and fetched
            ' again, but only if that changed it.
            altNumber = AppUtilities.KeepOnlyChars(number, StringDecoder.Decode(-98520705))

            If altNumber <> number Then
                record = RecordStore.FetchRecord(altNumber)
                If record.ResultText.Length > 0 Then
                    AppUtilities.LookupResult = record.ResultText
                    Exit Try
                End If
            End If
            ' With prefix retry or extended dialing enabled, the reduced number is cut down
            ' further; for 13 characters "4412345678901" the tries are "12345678901",
            ' "2345678901", "44123456789" and "4412345678".
            If AppUtilities.IsPrefixRetryEnabled OrElse AppUtilities.IsExtendedDialingEnabled Then
                Dim savedNumber As String = altNumber
                If altNumber.Length > 11 Then
                    altNumber = Strings.Right(altNumber, 11)
                    record = RecordStore.FetchRecord(altNumber)
                    If record.ResultText.Length > 0 Then
                        AppUtilities.LookupResult = record.ResultText
                        Exit Try
                    End If
                End If
                If altNumber.Length > 10 Then
                    altNumber = Strings.Right(altNumber, 10)
                    record = RecordStore.FetchRecord(altNumber)
                    If record.ResultText.Length > 0 Then
                        AppUtilities.LookupResult = record.ResultText
                        Exit Try
                    End If
                End If
                altNumber = savedNumber
                If altNumber.Length > 11 Then
                    altNumber = Strings.Left(altNumber, 11)
                    record = RecordStore.FetchRecord(altNumber)
                    If record.ResultText.Length > 0 Then
                        AppUtilities.LookupResult = record.ResultText
                        Exit Try
                    End If
                End If
                If altNumber.Length > 10 Then
                    altNumber = Strings.Left(altNumber, 10)
                    record = RecordStore.FetchRecord(altNumber)
                    If record.ResultText.Length > 0 Then
                        AppUtilities.LookupResult = record.ResultText
                    End If
                End If
            End If
        Catch exc As Exception
            AppUtilities.IsUpdating = savedUpdating
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & exc.TargetSite.Name & StringDecoder.Decode(-98506715) & exc.Message, True, False)
        End Try
        record = Nothing
        AppUtilities.IsUpdating = savedUpdating
        ' Success is judged only by LookupResult being non-empty, so this relies on RunLookup
        ' having cleared it first; any value left from earlier would count as a hit.
        Return AppUtilities.LookupResult.Length > 0

    End Function

    Private Sub ApplyButtonResult()
        Dim entryText As String
        Try
            entryText = Trim(GetInputTextBox().Text)
            ' The trimmed input is compared with ten fields in order and the first match copies
            ' its paired field; if two fields hold the same text the earlier pair wins, and empty
            ' input matches the first empty field.
            If entryText = GetEighthInput().Text Then
                AppUtilities.LookupResult = GetSixteenthInput().Text
            ElseIf entryText = GetSeventhInput().Text Then
                AppUtilities.LookupResult = GetFifteenthInput().Text
            ElseIf entryText = GetSixthInput().Text Then
                AppUtilities.LookupResult = GetFourteenthInput().Text
            ElseIf entryText = GetFifthInput().Text Then
                AppUtilities.LookupResult = GetThirteenthInput().Text
            ElseIf entryText = GetFourthInput().Text Then
                AppUtilities.LookupResult = GetTwelfthInput().Text
            ElseIf entryText = GetThirdInput().Text Then
                AppUtilities.LookupResult = GetEleventhInput().Text
            ElseIf entryText = GetSecondInput().Text Then
                AppUtilities.LookupResult = GetTenthInput().Text
            ElseIf entryText = GetFirstInput().Text Then
                AppUtilities.LookupResult = GetNinthInput().Text
            ElseIf entryText = GetEighteenthInput().Text Then
                AppUtilities.LookupResult = GetNineteenthInput().Text
            ElseIf entryText = GetTwentiethInput().Text Then
                AppUtilities.LookupResult = GetTwentyFirstInput().Text
            Else
                AppUtilities.LookupResult = String.Empty
            End If

        Catch exc As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & exc.TargetSite.Name & StringDecoder.Decode(-98506715) & exc.Message, True, False)
        End Try
    End Sub

    Private Sub HandleListButtonClick(sender As Object, e As EventArgs)
        ShowListPanel()
    End Sub

    Private Sub HandleEntryButtonClick(sender As Object, e As EventArgs)
        ShowEntryPanel()
    End Sub

    Private Sub ShowEntryPanel()
        IsInitialized = True
        GetPreviewPictureBox().Visible = True
        GetSourcePictureBox().Visible = False
        GetPreviewPictureBox().BringToFront()
        ' Letters in the input become digits before processing; AppendText with an empty string
        ' moves the caret to the end of the text.
        GetInputTextBox().Text = ConvertLettersToDigits(GetInputTextBox().Text)
        ProcessInputText()
        GetInputTextBox().AppendText(String.Empty)
        Me.Refresh()
    End Sub

    Private Sub ShowListPanel()
        IsInitialized = False
        GetPreviewPictureBox().Visible = False
        GetSourcePictureBox().Visible = True
        GetSourcePictureBox().BringToFront()
        ' The original text is put back, the reverse of the conversion in ShowEntryPanel, and the
        ' caret again moves to the end.
        RestoreOriginalText()
        GetInputTextBox().AppendText(String.Empty)
        Me.Refresh()
    End Sub

End Class

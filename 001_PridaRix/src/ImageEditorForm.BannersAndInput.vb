Partial Public NotInheritable Class ImageEditorForm
    Inherits Form

    ''' <summary>
    ''' Sets each slot's button tooltip from whether its response is filled in. Response boxes and
    ''' buttons are paired by slot, not by name (slot 3 reads GetSixthInput and sets the tip on
    ''' GetTenthButton), and the pairs must match LoadPreferences and RestorePendingValues.
    ''' </summary>
    Private Sub UpdateToolTips()
        Dim stolipbng As String = StringDecoder.Decode(-98528989)
        Dim notneeded As String = StringDecoder.Decode(-98528818)
        ' Trim makes a response of only spaces count as empty, so it gets the same tip as a blank
        ' one.
        Dim tip As ToolTip = GetHelpToolTip()

        ' puts TOOLTIP for CC# 1
        If Trim(GetResponseText1().Text) = String.Empty Then
            tip.SetToolTip(GetThirdButton(), stolipbng)
        Else
            ' A filled response gets the shared text plus a suffix for this slot. An empty one
            ' gets the shared empty tip.
            tip.SetToolTip(GetThirdButton(), notneeded & StringDecoder.Decode(-98528790))
        End If
        ' puts TOOLTIP for CC# 2
        If Trim(GetResponseText2().Text) = String.Empty Then
            tip.SetToolTip(GetFourthButton(), stolipbng)
        Else
            tip.SetToolTip(GetFourthButton(), notneeded & StringDecoder.Decode(-98528877))
        End If
        ' puts TOOLTIP for CC# 3
        If Trim(GetSixthInput().Text) = String.Empty Then
            tip.SetToolTip(GetTenthButton(), stolipbng)
        Else
            tip.SetToolTip(GetTenthButton(), notneeded & StringDecoder.Decode(-98528892))
        End If
        ' puts TOOLTIP for CC# 4
        If Trim(GetFifthInput().Text) = String.Empty Then
            tip.SetToolTip(GetFifthButton(), stolipbng)
        Else
            tip.SetToolTip(GetFifthButton(), notneeded & StringDecoder.Decode(-98528883))
        End If
        ' puts TOOLTIP for CC# 5
        If Trim(GetFourthInput().Text) = String.Empty Then
            tip.SetToolTip(GetSixthButton(), stolipbng)
        Else
            tip.SetToolTip(GetSixthButton(), notneeded & StringDecoder.Decode(-98528842))
        End If
        ' puts TOOLTIP for CC# 6
        If Trim(GetThirdInput().Text) = String.Empty Then
            tip.SetToolTip(GetSeventhButton(), stolipbng)
        Else
            tip.SetToolTip(GetSeventhButton(), notneeded & StringDecoder.Decode(-98528833))
        End If
        ' puts TOOLTIP for CC# 7
        If Trim(GetSecondInput().Text) = String.Empty Then
            tip.SetToolTip(GetEighthButton(), stolipbng)
        Else
            tip.SetToolTip(GetEighthButton(), notneeded & StringDecoder.Decode(-98528864))
        End If
        ' puts TOOLTIP for CC# 8
        If Trim(GetFirstInput().Text) = String.Empty Then
            tip.SetToolTip(GetNinthButton(), stolipbng)
        Else
            tip.SetToolTip(GetNinthButton(), notneeded & StringDecoder.Decode(-98528855))
        End If
        ' puts TOOLTIP for CC# 9
        If Trim(GetEighteenthInput().Text) = String.Empty Then
            tip.SetToolTip(GetTwelfthButton(), stolipbng)
        Else
            tip.SetToolTip(GetTwelfthButton(), notneeded & StringDecoder.Decode(-98529198))
        End If
        ' puts TOOLTIP for CC# 10
        If Trim(GetTwentiethInput().Text) = String.Empty Then
            tip.SetToolTip(GetThirteenthButton(), stolipbng)
        Else
            tip.SetToolTip(GetThirteenthButton(), notneeded & StringDecoder.Decode(-98529189))
        End If
        ' puts TOOLTIP for CC# 11
        If Trim(GetResponseText11().Text) = String.Empty Then
            tip.SetToolTip(GetResponseButton11(), stolipbng)
        Else
            tip.SetToolTip(GetResponseButton11(), notneeded & StringDecoder.Decode(-98529204))
        End If
        ' puts TOOLTIP for CC# 12
        If Trim(GetResponseText12().Text) = String.Empty Then
            tip.SetToolTip(GetResponseButton12(), stolipbng)
        Else
            tip.SetToolTip(GetResponseButton12(), notneeded & StringDecoder.Decode(-98529163))
        End If
        ' puts TOOLTIP for CC# 13
        If Trim(GetResponseText13().Text) = String.Empty Then
            tip.SetToolTip(GetResponseButton13(), stolipbng)
        Else
            tip.SetToolTip(GetResponseButton13(), notneeded & StringDecoder.Decode(-98529154))
        End If
        ' puts TOOLTIP for CC# 14
        If Trim(GetResponseText14().Text) = String.Empty Then
            tip.SetToolTip(GetResponseButton14(), stolipbng)
        Else
            tip.SetToolTip(GetResponseButton14(), notneeded & StringDecoder.Decode(-98529177))
        End If
        ' puts TOOLTIP for CC# 15
        If Trim(GetResponseText15().Text) = String.Empty Then
            tip.SetToolTip(GetResponseButton15(), stolipbng)
        Else
            tip.SetToolTip(GetResponseButton15(), notneeded & StringDecoder.Decode(-98529176))
        End If
        ' puts TOOLTIP for CC# 16
        If Trim(GetResponseText16().Text) = String.Empty Then
            tip.SetToolTip(GetResponseButton16(), stolipbng)
        Else
            tip.SetToolTip(GetResponseButton16(), notneeded & StringDecoder.Decode(-98529263))
        End If
        ' puts TOOLTIP for CC# 17
        If Trim(GetResponseText17().Text) = String.Empty Then
            tip.SetToolTip(GetResponseButton17(), stolipbng)
        Else
            tip.SetToolTip(GetResponseButton17(), notneeded & StringDecoder.Decode(-98529254))
        End If
        ' puts TOOLTIP for CC# 18
        If Trim(GetResponseText18().Text) = String.Empty Then
            tip.SetToolTip(GetResponseButton18(), stolipbng)
        Else
            tip.SetToolTip(GetResponseButton18(), notneeded & StringDecoder.Decode(-98529277))
        End If
        ' puts TOOLTIP for CC# 19
        If Trim(GetResponseText19().Text) = String.Empty Then
            tip.SetToolTip(GetFlipButton(), stolipbng)
        Else
            tip.SetToolTip(GetFlipButton(), notneeded & StringDecoder.Decode(-98529228))
        End If
        ' puts TOOLTIP for CC# 20
        If Trim(GetWidthTextBox().Text) = String.Empty Then
            tip.SetToolTip(GetRotateButton(), stolipbng)
        Else
            tip.SetToolTip(GetRotateButton(), notneeded & StringDecoder.Decode(-98529219))
        End If

        ' Clears only the local variable. The ToolTip and the tips set on it stay.
        tip = Nothing

    End Sub

    Private Sub LoadPreferences()       ' LOADS BANNER DATA

        GetBannerText1().Text = CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98529242), String.Empty))
        GetFifteenthInput().Text = CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98529060), String.Empty))
        GetFourteenthInput().Text = CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98529078), String.Empty))
        GetThirteenthInput().Text = CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98529056), String.Empty))
        GetBannerText5().Text = CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98529122), String.Empty))
        GetEleventhInput().Text = CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98529100), String.Empty))
        GetTenthInput().Text = CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98529118), String.Empty))
        GetNinthInput().Text = CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98527400), String.Empty))
        GetNineteenthInput().Text = CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98527370), String.Empty))
        GetTwentyFirstInput().Text = CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98527380), String.Empty))
        GetBannerText11().Text = CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98527461), String.Empty))
        GetBannerText12().Text = CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98527439), String.Empty))
        GetBannerText13().Text = CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98527441), String.Empty))
        GetBannerText14().Text = CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98527291), String.Empty))
        GetBannerText15().Text = CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98527245), String.Empty))
        GetBannerText16().Text = CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98527255), String.Empty))
        GetBannerText17().Text = CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98527353), String.Empty))
        GetBannerText18().Text = CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98527299), String.Empty))
        GetYOffsetTextBox().Text = CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98527317), String.Empty))
        GetHeightTextBox().Text = CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98527679), String.Empty))
        GetResponseText1().Text = CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98527617), String.Empty))
        GetResponseText2().Text = CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98527724), String.Empty))
        GetSixthInput().Text = CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98527743), String.Empty))
        GetFifthInput().Text = CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98527682), String.Empty))
        GetFourthInput().Text = CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98527701), String.Empty))
        GetThirdInput().Text = CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98527552), String.Empty))
        GetSecondInput().Text = CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98527491), String.Empty))
        GetFirstInput().Text = CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98527510), String.Empty))
        GetEighteenthInput().Text = CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98527609), String.Empty))
        GetTwentiethInput().Text = CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98527556), String.Empty))
        GetResponseText11().Text = CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98527574), String.Empty))
        GetResponseText12().Text = CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98527929), String.Empty))
        GetResponseText13().Text = CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98527876), String.Empty))
        GetResponseText14().Text = CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98527895), String.Empty))
        GetResponseText15().Text = CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98527994), String.Empty))
        GetResponseText16().Text = CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98527949), String.Empty))
        GetResponseText17().Text = CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98527960), String.Empty))
        GetResponseText18().Text = CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98527803), String.Empty))
        GetResponseText19().Text = CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98527758), String.Empty))
        GetWidthTextBox().Text = CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98527761), String.Empty))

        ' Runs after all forty boxes are filled, because each tooltip is chosen from the response
        ' text.
        UpdateToolTips()
    End Sub

    Private Sub RestorePendingValues()
        ' Slots 1 to 20 each write PreviousText into a banner box and CurrentFileName into its
        ' response box, using the same control pairing as LoadPreferences.
        Select Case AppUtilities.PendingSlot
            Case 1
                GetBannerText1().Text = PreviousText
                GetResponseText1().Text = CurrentFileName
            Case 2
                GetFifteenthInput().Text = PreviousText
                GetResponseText2().Text = CurrentFileName
            Case 3
                GetFourteenthInput().Text = PreviousText
                GetSixthInput().Text = CurrentFileName
            Case 4
                GetThirteenthInput().Text = PreviousText
                GetFifthInput().Text = CurrentFileName
            Case 5
                GetBannerText5().Text = PreviousText
                GetFourthInput().Text = CurrentFileName
            Case 6
                GetEleventhInput().Text = PreviousText
                GetThirdInput().Text = CurrentFileName
            Case 7
                GetTenthInput().Text = PreviousText
                GetSecondInput().Text = CurrentFileName
            Case 8
                GetNinthInput().Text = PreviousText
                GetFirstInput().Text = CurrentFileName
            Case 9
                GetNineteenthInput().Text = PreviousText
                GetEighteenthInput().Text = CurrentFileName
            Case 10
                GetTwentyFirstInput().Text = PreviousText
                GetTwentiethInput().Text = CurrentFileName
            Case 11
                GetBannerText11().Text = PreviousText
                GetResponseText11().Text = CurrentFileName
            Case 12
                GetBannerText12().Text = PreviousText
                GetResponseText12().Text = CurrentFileName
            Case 13
                GetBannerText13().Text = PreviousText
                GetResponseText13().Text = CurrentFileName
            Case 14
                GetBannerText14().Text = PreviousText
                GetResponseText14().Text = CurrentFileName
            Case 15
                GetBannerText15().Text = PreviousText
                GetResponseText15().Text = CurrentFileName
            Case 16
                GetBannerText16().Text = PreviousText
                GetResponseText16().Text = CurrentFileName
            Case 17
                GetBannerText17().Text = PreviousText
                GetResponseText17().Text = CurrentFileName
            Case 18
                GetBannerText18().Text = PreviousText
                GetResponseText18().Text = CurrentFileName
            Case 19
                GetYOffsetTextBox().Text = PreviousText
                GetResponseText19().Text = CurrentFileName
            Case 20
                GetHeightTextBox().Text = PreviousText
                GetWidthTextBox().Text = CurrentFileName
            ' PendingSlot 0, or anything outside 1 to 20, exits here. The held values stay, the
            ' slot is not reset, and neither the tooltips nor the list view are refreshed.
            Case 0
                Exit Sub
            Case Else
                Exit Sub
        End Select

        PreviousText = String.Empty
        CurrentFileName = String.Empty
        ' Reset to 0 so a repeat call falls into Case 0 and cannot write the same values a second
        ' time.
        AppUtilities.PendingSlot = 0
        UpdateToolTips()
        ShowListPanel()

    End Sub

    Private Sub OnRefreshClick(sender As Object, e As EventArgs)

        ShowEntryPanel()

    End Sub

    ''' <summary>
    ''' Any exception is swallowed, and the text stays as it was at the failing step.
    ''' </summary>
    Private Sub OnBackspaceClick(sender As Object, e As EventArgs)
        Try
            ' backspaces on the INPUT TEXTBOX
            If GetInputTextBox().Text = StringDecoder.Decode(-98528418) Then            ' removes blank holder character
                GetInputTextBox().Text = String.Empty
            ElseIf GetInputTextBox().Text = AppUtilities.AccountPrefix & StringDecoder.Decode(-98528418) Then  ' so first backspace does not delete the prefix
                GetInputTextBox().Text = AppUtilities.AccountPrefix
            Else
                ' Guards Remove, which throws on an empty string because the index would be -1.
                ' For example "abc" becomes "ab".
                If GetInputTextBox().Text.Length > 0 Then             ' deletes last character
                    GetInputTextBox().Text = GetInputTextBox().Text.Remove(GetInputTextBox().Text.Length - 1, 1)
                End If
            End If
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Despite its name, this runs on ExtraButton clicks, not on text changes.
    ''' </summary>
    Private Sub OnInputChanged(sender As Object, e As EventArgs) Handles ExtraButton.Click

        ' In a single-line If, both statements after Then run only when the caption matches. The
        ' deadline is set to the current time, not to a time ahead.
        If ExtraButton.Text = StringDecoder.Decode(-98528259) Then AppUtilities.TimeoutActive = True : AppUtilities.TimeoutDeadline = Now

        SaveInput()

    End Sub

    Private Sub SaveInput()

        Try

            ' These four are cleared on every call, before either branch runs and even when the
            ' input is empty.
            AppUtilities.SelectionFlag = False
            AppUtilities.ConfirmFlag = False
            AppUtilities.SelectionText = String.Empty
            AppUtilities.StatusText = String.Empty

            ' Only non-empty input enables ToolButton17 and replaces LastInputText. Empty input
            ' leaves both as they were, and nothing here disables the button.
            If GetInputTextBox().Text.Length > 0 Then
                GetToolButton17().Enabled = True
                AppUtilities.LastInputText = GetInputTextBox().Text
            End If

            If ExtraButton.Text = StringDecoder.Decode(-98532656) Then
                ' Under this caption empty input is skipped. Under any other caption ProcessInput
                ' runs even on empty input.
                If GetInputTextBox().Text.Length > 0 Then
                    ProcessVacantInput()
                End If
            Else
                ProcessInput()
            End If

        Catch ex As Exception
            ' The log line is the error prefix, the failing method's name, a separator and the
            ' message.
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try

    End Sub

    Public Sub BeginRefresh()

        ' BeginInvoke queues InvokeRefresh on the form's UI thread and returns at once, so this
        ' can be called from another thread. It throws if the form's handle has not been created
        ' yet.
        Me.BeginInvoke(InvokeRefresh)

    End Sub

End Class

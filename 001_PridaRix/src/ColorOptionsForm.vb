Public NotInheritable Class ColorOptionsForm

    ''' <summary>
    ''' Window position is stored under the form Name. btnClose_Click saves it under the same key.
    ''' </summary>
    Private Sub Preference_Name_Color_Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        AppUtilities.AutomationFactory.CurrentForm = Me

        Dim sngName As String = MyClass.Name
        Dim pntLocation As Point = WindowLayout.LoadWindowPosition(sngName)
        MyClass.Name = sngName
        Me.Location = pntLocation

        ' The title shows the edition state and the active skin, so the user can see which skin's
        ' colors are being edited.
        If AppUtilities.IsPrefixedNumberMode Or AppUtilities.IsExtendedDialingEnabled Or AppUtilities.HasImportData Then
            Me.Text = "Text Color Preferences [UPGRADE FOR FULL FUNCTIONALITY] - " & AppUtilities.CurrentSkin & " Colors"
        Else
            Me.Text = "Text Color Preferences [TRIAL VERSION] - " & AppUtilities.CurrentSkin & " Colors"
        End If

        ' Text colors cannot be changed under "No Skin". Neither PopulateTextColors nor the close
        ' handler has a case for that skin.
        If AppUtilities.CurrentSkin = "No Skin" Then Me.gbTextColor.Enabled = False

    End Sub
    Private Sub btnTextColorSelect(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFromTextColor.Click, btnMissedColor.Click, btnIncomingColor.Click, btnClickedColor.Click, btnAutoTextColor.Click, btnToTextColor.Click

        'Me controls the text color options form

        Dim sColor As String
        ' Disabling the form stops a second button press while the color dialog is open. Both the
        ' normal path and the cancel jump end at EndRoutine, which re-enables it.
        Me.Enabled = False
        Try
            'Get which button was pressed
            sColor = sender.Name
            ' The button name is recorded before the dialog opens, so it stays set even if the
            ' user cancels.
            AppUtilities.CurrentTextColor = sColor
            If cdChatColor.ShowDialog = Windows.Forms.DialogResult.OK Then
                'Draw on form object so user can see the color itself
                Dim sBackColor As Color = cdChatColor.Color
                AppUtilities.CurrentBackgroundColor = sBackColor
            Else : GoTo EndRoutine
            End If
            'Redraw the float object to its current state 
            PopulateTextColors()
        Catch et As Exception
            ' Errors are only logged, so the dialog stays usable after a failed pick.
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & et.TargetSite.Name & ": " & et.Message, True, False)
        End Try
        'Done here, although the form itself, including any buttons can still be adjusted by the user
EndRoutine:
        Me.Enabled = True
        ' Some buttons carry DialogResult.Cancel. Resetting to None keeps a modal dialog open
        ' after each pick.
        Me.DialogResult = Windows.Forms.DialogResult.None
    End Sub

    'Controls the live layer form items within the app that reflect what the user currently selects
    Private Sub PopulateTextColors()
        Try
            Select Case AppUtilities.CurrentSkin
                'Based upon the event, this form selection calls that screen to be repopulated.
                Case Is = "Call Log"
                    'Send command as event to refresh sender's color squares
                    AppUtilities.AutomationFactory.CallLogWindow.SetCurrentTextColors()
                Case Is = "Float"
                    'Send command as event to refresh sender's color squares
                    AppUtilities.AutomationFactory.FloatWindow.SetCurrentTextColors()
                    ' The float detail window is optional and may be Nothing or already disposed.
                    If Not (AppUtilities.AutomationFactory.FloatDetailWindow Is Nothing OrElse AppUtilities.AutomationFactory.FloatDetailWindow.IsDisposed) Then
                        AppUtilities.AutomationFactory.FloatDetailWindow.SetCurrentTextColors()
                    End If
            End Select
        Catch et As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & et.TargetSite.Name & ": " & et.Message, True, False)
        End Try
    End Sub
    'RESPOND to control close form
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Dim sFormName As String = MyClass.Name
        WindowLayout.SaveWindowPosition(sFormName, MyClass.Location)
        MyClass.Name = sFormName
        ' Only the active skin's five colors are saved. The other skin's stored values are left as
        ' they are.
        Select Case AppUtilities.CurrentSkin
            Case Is = "Call Log"
                PridaRix.modUserPreferences.SetPreference("cc_ColorFrom", AppUtilities.cc_ColorFrom, True)
                PridaRix.modUserPreferences.SetPreference("cc_ColorTo", AppUtilities.cc_ColorTo, True)
                PridaRix.modUserPreferences.SetPreference("cc_ColorMissed", AppUtilities.cc_ColorMissed, True)
                PridaRix.modUserPreferences.SetPreference("cc_ColorBusyX", AppUtilities.cc_ColorBusyX, True)
                PridaRix.modUserPreferences.SetPreference("cc_ColorCallBack", AppUtilities.cc_ColorCallBack, True)
            Case Is = "Float"
                PridaRix.modUserPreferences.SetPreference("vf_ColorFrom", AppUtilities.vf_ColorFrom, True)
                PridaRix.modUserPreferences.SetPreference("vf_ColorTo", AppUtilities.vf_ColorTo, True)
                PridaRix.modUserPreferences.SetPreference("vf_ColorMissed", AppUtilities.vf_ColorMissed, True)
                PridaRix.modUserPreferences.SetPreference("vf_ColorBusyX", AppUtilities.vf_ColorBusyX, True)
                PridaRix.modUserPreferences.SetPreference("vf_ColorCallBack", AppUtilities.vf_ColorCallBack, True)
        End Select
        ' All preferences are written once, after every SetPreference call.
        PridaRix.modUserPreferences.SavePreferences(String.Empty)
        Me.Close()
    End Sub

End Class

''' <summary>
''' The controls and helpers that the pieces of ImageEditorForm use. The designer piece creates its
''' controls under the names the code uses (FirstInput, ExtraGroup ...); ImageEditorForm.vb declares
''' the same set (by type and count) under plain names (ValueBox1, ToolButton19 ...) that nothing uses,
''' so the designer's names are declared here; EditorControl is ImageEditorControl. Get... accessors
''' return their control; the banner/response slots 1-20 are the rows of FirstGroup and ExtraGroup,
''' top to bottom (left box banner, right box response, button at the row's start). Panels, labels and
''' buttons the code reads that no designer creates are plain controls off the form.
''' </summary>
Partial Public NotInheritable Class ImageEditorForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents ExtraButton As Button
    Friend WithEvents SecondGroup As GroupBox
    Friend WithEvents LoadButton As Button
    Friend WithEvents BrowseButton As Button
    Friend WithEvents ThirdGroup As GroupBox
    Friend WithEvents PathGroup As GroupBox
    Friend WithEvents SaveButton As Button
    Friend WithEvents PrimaryButton As Button
    Friend WithEvents SecondaryButton As Button
    Friend WithEvents FirstGroup As GroupBox
    Friend WithEvents TwentiethInput As TextBox
    Friend WithEvents TwentyFirstInput As TextBox
    Friend WithEvents ThirteenthButton As Button
    Friend WithEvents EighteenthInput As TextBox
    Friend WithEvents NineteenthInput As TextBox
    Friend WithEvents TwelfthButton As Button
    Friend WithEvents FirstInput As TextBox
    Friend WithEvents NinthInput As TextBox
    Friend WithEvents NinthButton As Button
    Friend WithEvents SecondInput As TextBox
    Friend WithEvents TenthInput As TextBox
    Friend WithEvents EighthButton As Button
    Friend WithEvents ThirdInput As TextBox
    Friend WithEvents EleventhInput As TextBox
    Friend WithEvents SeventhButton As Button
    Friend WithEvents FourthInput As TextBox
    Friend WithEvents TwelfthInput As TextBox
    Friend WithEvents SixthButton As Button
    Friend WithEvents FifthInput As TextBox
    Friend WithEvents ThirteenthInput As TextBox
    Friend WithEvents FifthButton As Button
    Friend WithEvents SixthInput As TextBox
    Friend WithEvents FourteenthInput As TextBox
    Friend WithEvents TenthButton As Button
    Friend WithEvents SeventhInput As TextBox
    Friend WithEvents FifteenthInput As TextBox
    Friend WithEvents FourthButton As Button
    Friend WithEvents EighthInput As TextBox
    Friend WithEvents SixteenthInput As TextBox
    Friend WithEvents ThirdButton As Button
    Friend WithEvents FirstLabel As Label
    Friend WithEvents SecondLabel As Label
    Friend WithEvents EleventhButton As Button
    Friend WithEvents SeventeenthInput As TextBox
    Friend WithEvents PreviewPictureBox As PictureBox
    Friend WithEvents SourcePictureBox As PictureBox
    Friend WithEvents TitleTextBox As TextBox
    Friend WithEvents SharpnessGroup As GroupBox
    Friend WithEvents ContrastGroup As GroupBox
    Friend WithEvents ApplyButton As Button
    Friend WithEvents ContrastLabel As Label
    Friend WithEvents SharpnessTrackBar As TrackBar
    Friend WithEvents EffectGroup As GroupBox
    Friend WithEvents ToggleButton As Button
    Friend WithEvents BrightnessLabel As Label
    Friend WithEvents ContrastTrackBar As TrackBar
    Friend WithEvents ImageGroup As GroupBox
    Friend WithEvents ResetButton As Button
    Friend WithEvents TitleLabel As Label
    Friend WithEvents BrightnessTrackBar As TrackBar
    Friend WithEvents ColorGroup As GroupBox
    Friend WithEvents BrowseSaveButton As Button
    Friend Shadows WithEvents CancelButton As Button
    Friend WithEvents ShowEditorButton As Button
    Friend WithEvents SideHelpButton As Button
    Friend WithEvents ExtraGroup As GroupBox
    Friend WithEvents WidthTextBox As TextBox
    Friend WithEvents HeightTextBox As TextBox
    Friend WithEvents RotateButton As Button
    Friend WithEvents XOffsetTextBox As TextBox
    Friend WithEvents YOffsetTextBox As TextBox
    Friend WithEvents FlipButton As Button
    Friend WithEvents ExtraInput1 As TextBox
    Friend WithEvents ExtraInput2 As TextBox
    Friend WithEvents ExtraRowButton1 As Button
    Friend WithEvents ExtraInput3 As TextBox
    Friend WithEvents ExtraInput4 As TextBox
    Friend WithEvents ExtraRowButton2 As Button
    Friend WithEvents ExtraInput5 As TextBox
    Friend WithEvents ExtraInput6 As TextBox
    Friend WithEvents ExtraRowButton3 As Button
    Friend WithEvents ExtraInput7 As TextBox
    Friend WithEvents ExtraInput8 As TextBox
    Friend WithEvents ExtraRowButton4 As Button
    Friend WithEvents ExtraInput9 As TextBox
    Friend WithEvents ExtraInput10 As TextBox
    Friend WithEvents ExtraRowButton5 As Button
    Friend WithEvents ExtraInput11 As TextBox
    Friend WithEvents ExtraInput12 As TextBox
    Friend WithEvents ExtraRowButton6 As Button
    Friend WithEvents ExtraInput13 As TextBox
    Friend WithEvents ExtraInput14 As TextBox
    Friend WithEvents ExtraRowButton7 As Button
    Friend WithEvents ExtraInput15 As TextBox
    Friend WithEvents ExtraInput16 As TextBox
    Friend WithEvents ExtraRowButton8 As Button
    Friend WithEvents ExtraLabel1 As Label
    Friend WithEvents ExtraLabel2 As Label
    Friend WithEvents DialogButton As Button
    Friend WithEvents StatusLabel1 As Label
    Friend WithEvents StatusLabel2 As Label
    Friend WithEvents ModeButton As Button
    Friend WithEvents CancelAutoButton As Button
    Friend WithEvents NoticeLabel As Label
    Friend WithEvents BackgroundPanel, DisplayPanel, ModePanel, StatusPanel, ThemePanel As New Panel
    Friend WithEvents DisplayLabel, ProgressLabel, ThemeLabel As New Label
    Friend WithEvents FirstToolButton, SecondToolButton, ThirdToolButton As New Button
    Friend WithEvents ResolutionBox As New TextBox

    Friend Property EditorControl As AxVelteVik.AxKDImage
        Get
            Return ImageEditorControl
        End Get
        Set(ByVal value As AxVelteVik.AxKDImage)
            ImageEditorControl = value
        End Set
    End Property

    Friend Function GetApplyButton() As Button
        Return ApplyButton
    End Function
    Friend Function GetBannerText1() As TextBox
        Return SixteenthInput
    End Function
    Friend Function GetBannerText11() As TextBox
        Return ExtraInput16
    End Function
    Friend Function GetBannerText12() As TextBox
        Return ExtraInput14
    End Function
    Friend Function GetBannerText13() As TextBox
        Return ExtraInput12
    End Function
    Friend Function GetBannerText14() As TextBox
        Return ExtraInput10
    End Function
    Friend Function GetBannerText15() As TextBox
        Return ExtraInput8
    End Function
    Friend Function GetBannerText16() As TextBox
        Return ExtraInput6
    End Function
    Friend Function GetBannerText17() As TextBox
        Return ExtraInput4
    End Function
    Friend Function GetBannerText18() As TextBox
        Return ExtraInput2
    End Function
    Friend Function GetBannerText5() As TextBox
        Return TwelfthInput
    End Function
    Friend Function GetBrightnessTrackBar() As TrackBar
        Return BrightnessTrackBar
    End Function
    Friend Function GetBrowseButton() As Button
        Return BrowseButton
    End Function
    Friend Function GetBrowseSaveButton() As Button
        Return BrowseSaveButton
    End Function
    Friend Function GetContrastGroup() As GroupBox
        Return ContrastGroup
    End Function
    Friend Function GetContrastTrackBar() As TrackBar
        Return ContrastTrackBar
    End Function
    Friend Function GetEighteenthInput() As TextBox
        Return EighteenthInput
    End Function
    Friend Function GetEighthButton() As Button
        Return EighthButton
    End Function
    Friend Function GetEighthInput() As TextBox
        Return EighthInput
    End Function
    Friend Function GetEleventhInput() As TextBox
        Return EleventhInput
    End Function
    Friend Function GetFifteenthInput() As TextBox
        Return FifteenthInput
    End Function
    Friend Function GetFifthButton() As Button
        Return FifthButton
    End Function
    Friend Function GetFifthInput() As TextBox
        Return FifthInput
    End Function
    Friend Function GetFirstGroup() As GroupBox
        Return FirstGroup
    End Function
    Friend Function GetFirstInput() As TextBox
        Return FirstInput
    End Function
    Friend Function GetFlipButton() As Button
        Return FlipButton
    End Function
    Friend Function GetFourteenthInput() As TextBox
        Return FourteenthInput
    End Function
    Friend Function GetFourthButton() As Button
        Return FourthButton
    End Function
    Friend Function GetFourthInput() As TextBox
        Return FourthInput
    End Function
    Friend Function GetHeightTextBox() As TextBox
        Return HeightTextBox
    End Function
    Friend Function GetHelpToolTip() As ToolTip
        Return HelpToolTip
    End Function
    Friend Function GetImageEditor() As AxVelteVik.AxKDImage
        Return ImageEditorControl
    End Function
    Friend Function GetInputTextBox() As TextBox
        Return InputTextBox
    End Function
    Friend Function GetModeButton() As Button
        Return ModeButton
    End Function
    Friend Function GetNineteenthInput() As TextBox
        Return NineteenthInput
    End Function
    Friend Function GetNinthButton() As Button
        Return NinthButton
    End Function
    Friend Function GetNinthInput() As TextBox
        Return NinthInput
    End Function
    Friend Function GetOpenDialog() As OpenFileDialog
        Return OpenDialog
    End Function
    Friend Function GetOptionCheckBox() As CheckBox
        Return OptionCheckBox
    End Function
    Friend Function GetOptionsGroup() As GroupBox
        Return GroupBox1
    End Function
    Friend Function GetPathGroup() As GroupBox
        Return PathGroup
    End Function
    Friend Function GetPreviewPictureBox() As PictureBox
        Return PreviewPictureBox
    End Function
    Friend Function GetResetButton() As Button
        Return ResetButton
    End Function
    Friend Function GetResponseButton11() As Button
        Return ExtraRowButton8
    End Function
    Friend Function GetResponseButton12() As Button
        Return ExtraRowButton7
    End Function
    Friend Function GetResponseButton13() As Button
        Return ExtraRowButton6
    End Function
    Friend Function GetResponseButton14() As Button
        Return ExtraRowButton5
    End Function
    Friend Function GetResponseButton15() As Button
        Return ExtraRowButton4
    End Function
    Friend Function GetResponseButton16() As Button
        Return ExtraRowButton3
    End Function
    Friend Function GetResponseButton17() As Button
        Return ExtraRowButton2
    End Function
    Friend Function GetResponseButton18() As Button
        Return ExtraRowButton1
    End Function
    Friend Function GetResponseText1() As TextBox
        Return EighthInput
    End Function
    Friend Function GetResponseText11() As TextBox
        Return ExtraInput15
    End Function
    Friend Function GetResponseText12() As TextBox
        Return ExtraInput13
    End Function
    Friend Function GetResponseText13() As TextBox
        Return ExtraInput11
    End Function
    Friend Function GetResponseText14() As TextBox
        Return ExtraInput9
    End Function
    Friend Function GetResponseText15() As TextBox
        Return ExtraInput7
    End Function
    Friend Function GetResponseText16() As TextBox
        Return ExtraInput5
    End Function
    Friend Function GetResponseText17() As TextBox
        Return ExtraInput3
    End Function
    Friend Function GetResponseText18() As TextBox
        Return ExtraInput1
    End Function
    Friend Function GetResponseText19() As TextBox
        Return XOffsetTextBox
    End Function
    Friend Function GetResponseText2() As TextBox
        Return SeventhInput
    End Function
    Friend Function GetRotateButton() As Button
        Return RotateButton
    End Function
    Friend Function GetSecondGroup() As GroupBox
        Return SecondGroup
    End Function
    Friend Function GetSecondInput() As TextBox
        Return SecondInput
    End Function
    Friend Function GetSecondaryButton() As Button
        Return SecondaryButton
    End Function
    Friend Function GetSeventeenthInput() As TextBox
        Return SeventeenthInput
    End Function
    Friend Function GetSeventhButton() As Button
        Return SeventhButton
    End Function
    Friend Function GetSeventhInput() As TextBox
        Return SeventhInput
    End Function
    Friend Function GetSharpnessTrackBar() As TrackBar
        Return SharpnessTrackBar
    End Function
    Friend Function GetShowEditorButton() As Button
        Return ShowEditorButton
    End Function
    Friend Function GetSixteenthInput() As TextBox
        Return SixteenthInput
    End Function
    Friend Function GetSixthButton() As Button
        Return SixthButton
    End Function
    Friend Function GetSixthInput() As TextBox
        Return SixthInput
    End Function
    Friend Function GetSourcePictureBox() As PictureBox
        Return SourcePictureBox
    End Function
    Friend Function GetTenthButton() As Button
        Return TenthButton
    End Function
    Friend Function GetTenthInput() As TextBox
        Return TenthInput
    End Function
    Friend Function GetThirdButton() As Button
        Return ThirdButton
    End Function
    Friend Function GetThirdInput() As TextBox
        Return ThirdInput
    End Function
    Friend Function GetThirteenthButton() As Button
        Return ThirteenthButton
    End Function
    Friend Function GetThirteenthInput() As TextBox
        Return ThirteenthInput
    End Function
    Friend Function GetToggleButton() As Button
        Return ToggleButton
    End Function
    Friend Function GetToolButton17() As Button
        Return ToolButton17
    End Function
    Friend Function GetTwelfthButton() As Button
        Return TwelfthButton
    End Function
    Friend Function GetTwelfthInput() As TextBox
        Return TwelfthInput
    End Function
    Friend Function GetTwentiethInput() As TextBox
        Return TwentiethInput
    End Function
    Friend Function GetTwentyFirstInput() As TextBox
        Return TwentyFirstInput
    End Function
    Friend Function GetWidthTextBox() As TextBox
        Return WidthTextBox
    End Function
    Friend Function GetYOffsetTextBox() As TextBox
        Return YOffsetTextBox
    End Function
    Friend Function GetBackgroundPanel() As Panel
        Return BackgroundPanel
    End Function
    Friend Function GetDisplayLabel() As Label
        Return DisplayLabel
    End Function
    Friend Function GetDisplayPanel() As Panel
        Return DisplayPanel
    End Function
    Friend Function GetFirstToolButton() As Button
        Return FirstToolButton
    End Function
    Friend Function GetModePanel() As Panel
        Return ModePanel
    End Function
    Friend Function GetProgressLabel() As Label
        Return ProgressLabel
    End Function
    Friend Function GetResolutionBox() As TextBox
        Return ResolutionBox
    End Function
    Friend Function GetSecondToolButton() As Button
        Return SecondToolButton
    End Function
    Friend Function GetStatusPanel() As Panel
        Return StatusPanel
    End Function
    Friend Function GetThemeLabel() As Label
        Return ThemeLabel
    End Function
    Friend Function GetThemePanel() As Panel
        Return ThemePanel
    End Function
    Friend Function GetThirdToolButton() As Button
        Return ThirdToolButton
    End Function

    ' The text as typed, kept while entry mode shows it converted to digits.
    Private OriginalText As String = String.Empty

    ' Letters become the digits of a telephone keypad; other characters stay.
    Private Function ConvertLettersToDigits(ByVal text As String) As String
        OriginalText = text
        Dim digits As New System.Text.StringBuilder
        For Each c As Char In text.ToUpper()
            Dim i As Integer = "ABCDEFGHIJKLMNOPQRSTUVWXYZ".IndexOf(c)
            digits.Append(If(i < 0, c, "22233344455566677778889999"(i)))
        Next
        Return digits.ToString()
    End Function

    Private Sub RestoreOriginalText()
        If OriginalText.Length > 0 Then GetInputTextBox().Text = OriginalText
    End Sub

    Private Sub ClearConversionState()
        OriginalText = String.Empty
    End Sub

    Private Sub ProcessInputText()
        HandleSearchTextLeave(GetInputTextBox(), EventArgs.Empty)
    End Sub

    ' The command text left in StatusText goes through the input box.
    Private Sub ProcessStatusCommand()
        GetInputTextBox().Text = AppUtilities.StatusText
        ProcessInputText()
    End Sub

    Private Sub ProcessInput()
        RunLookup()
    End Sub

    Private Sub ProcessVacantInput()
        RunLookup()
    End Sub

    Private Sub LoadValueFromStore()
        LoadPreferences()
    End Sub

    Private Sub LoadCurrentValue()
        GetInputTextBox().Text = AppUtilities.PendingValue
    End Sub

    Private Sub RefreshSuggestions()
        GetSeventeenthInput().Text = AppUtilities.LookupResult
    End Sub

    ' The three adjustments follow the device's capability flags.
    Private Sub RefreshCapsDisplay()
        GetBrightnessTrackBar().Enabled = PendingFlag6
        GetContrastTrackBar().Enabled = PendingFlag11
        GetSharpnessTrackBar().Enabled = PendingFlag16
    End Sub

    Private Sub ResetDisplay()
        GetInputTextBox().Text = String.Empty
        GetSeventeenthInput().Text = String.Empty
    End Sub

    Private Sub SaveCurrentEntry()
        AppUtilities.LastInputText = GetInputTextBox().Text
    End Sub

    Private Sub SaveChanges()
        SaveCurrentEntry()
    End Sub

    Private Sub RefreshView()
        Me.Refresh()
    End Sub

    Private Sub UpdateDisplay()
        RefreshView()
    End Sub

    Private Sub RepaintView()
        ResetView()
    End Sub

    Private Sub SetPanelColors(ByVal backColor As Color, ByVal showProgress As Boolean)
        GetStatusPanel().BackColor = backColor
        GetProgressLabel().Visible = showProgress
    End Sub

    Private Sub ResetEditorState()
        GetImageEditor().Clear()
    End Sub

    Private Sub ResetEditorTools()
        GetImageEditor().ZoomToFit(TxFitMode.fmFitToPage)
    End Sub

End Class

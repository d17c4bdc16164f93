Imports System.Runtime.CompilerServices

Partial Public NotInheritable Class MainForm
    Inherits Form

    Friend Function GetHeaderLabel() As Label
        Return Label335
    End Function

    ''' <summary>
    ''' Synchronized locks on this form instance for the whole setter, so two swaps of a control
    ''' cannot interleave.
    ''' </summary>
    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetHeaderLabel(value As Label)
        Label335 = value
    End Sub

    Friend Function GetFooterLabel() As Label
        Return Label336
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetFooterLabel(value As Label)
        Label336 = value
    End Sub

    Friend Function GetBrowseButton4() As Button
        Return Button337
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetBrowseButton4(value As Button)
        ' The handlers are removed from the old control before the field changes, so a replaced
        ' control no longer raises them. Passing Nothing leaves the field with no handlers
        ' attached.
        If Button337 IsNot Nothing Then
            RemoveHandler Button337.Click, AddressOf OnBrowseClick
            RemoveHandler Button337.Click, AddressOf OnGuardedChange
        End If
        Button337 = value
        If Button337 IsNot Nothing Then
            ' Handlers run in the order they were added, so OnGuardedChange always sees the state
            ' left by OnBrowseClick.
            AddHandler Button337.Click, AddressOf OnBrowseClick
            AddHandler Button337.Click, AddressOf OnGuardedChange
        End If
    End Sub

    Friend Function GetPathTextBox2() As TextBox
        Return TextBox338
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetPathTextBox5(value As TextBox)
        If TextBox338 IsNot Nothing Then
            RemoveHandler TextBox338.TextChanged, AddressOf OnGuardedChange
        End If
        TextBox338 = value
        If TextBox338 IsNot Nothing Then
            AddHandler TextBox338.TextChanged, AddressOf OnGuardedChange
        End If
    End Sub

    Friend Function GetGeneralGroup() As GroupBox
        Return GroupBox339
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetGeneralGroup(value As GroupBox)
        GroupBox339 = value
    End Sub

    Friend Function GetOptionsGroup5() As GroupBox
        Return GroupBox340
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetOptionsGroup2(value As GroupBox)
        GroupBox340 = value
    End Sub

    Friend Function GetDisplayGroup() As GroupBox
        Return GroupBox341
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetDisplayGroup(value As GroupBox)
        GroupBox341 = value
    End Sub

    Friend Function GetPreviewGroup() As GroupBox
        Return GroupBox342
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetPreviewGroup(value As GroupBox)
        GroupBox342 = value
    End Sub

    Friend Function GetThumbnailGroup() As GroupBox
        Return GroupBox343
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetThumbnailGroup(value As GroupBox)
        GroupBox343 = value
    End Sub

    Friend Function GetImageGroup() As GroupBox
        Return GroupBox344
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetImageGroup(value As GroupBox)
        GroupBox344 = value
    End Sub

    Friend Function GetPreviewPicture() As PictureBox
        Return PictureBox345
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetPreviewPicture(value As PictureBox)
        If PictureBox345 IsNot Nothing Then
            RemoveHandler PictureBox345.Paint, AddressOf OnPreviewPaint
        End If
        PictureBox345 = value
        If PictureBox345 IsNot Nothing Then
            AddHandler PictureBox345.Paint, AddressOf OnPreviewPaint
        End If
    End Sub

    Friend Function GetClearImageButton() As Button
        Return Button346
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetClearImageButton(value As Button)
        If Button346 IsNot Nothing Then
            RemoveHandler Button346.Click, AddressOf OnClearImageClick
        End If
        Button346 = value
        If Button346 IsNot Nothing Then
            AddHandler Button346.Click, AddressOf OnClearImageClick
        End If
    End Sub

    Friend Function GetAutoSaveCheck() As CheckBox
        Return CheckBox347
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetAutoSaveCheck(value As CheckBox)
        If CheckBox347 IsNot Nothing Then
            RemoveHandler CheckBox347.CheckedChanged, AddressOf OnFlagToggled
        End If
        CheckBox347 = value
        If CheckBox347 IsNot Nothing Then
            AddHandler CheckBox347.CheckedChanged, AddressOf OnFlagToggled
        End If
    End Sub

    Friend Function GetCompactCheck() As CheckBox
        Return CheckBox348
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetCompactCheck(value As CheckBox)
        If CheckBox348 IsNot Nothing Then
            RemoveHandler CheckBox348.CheckedChanged, AddressOf OnFlagToggled
        End If
        CheckBox348 = value
        If CheckBox348 IsNot Nothing Then
            AddHandler CheckBox348.CheckedChanged, AddressOf OnFlagToggled
        End If
    End Sub

    Friend Function GetLogCheck3() As CheckBox
        Return CheckBox349
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetLogCheck2(value As CheckBox)
        If CheckBox349 IsNot Nothing Then
            RemoveHandler CheckBox349.CheckedChanged, AddressOf OnFlagToggled
        End If
        CheckBox349 = value
        If CheckBox349 IsNot Nothing Then
            AddHandler CheckBox349.CheckedChanged, AddressOf OnFlagToggled
        End If
    End Sub

    Friend Function GetVersionLabel() As Label
        Return Label350
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetVersionLabel(value As Label)
        Label350 = value
    End Sub

    Friend Function GetResetButton2() As Button
        Return Button351
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetResetButton4(value As Button)
        If Button351 IsNot Nothing Then
            RemoveHandler Button351.Click, AddressOf OnSaveAndCloseClick
        End If
        Button351 = value
        If Button351 IsNot Nothing Then
            AddHandler Button351.Click, AddressOf OnSaveAndCloseClick
        End If
    End Sub

    Public WithEvents OkButton As Button

    Friend Function GetCancelButton() As Button
        Return Button353
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetCancelButton(value As Button)
        If Button353 IsNot Nothing Then
            RemoveHandler Button353.Click, AddressOf OnCancelClick
        End If
        Button353 = value
        If Button353 IsNot Nothing Then
            AddHandler Button353.Click, AddressOf OnCancelClick
        End If
    End Sub

    Public Function GetProfileCombo() As ComboBox
        Return ComboBox354
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Public Sub SetProfileCombo(value As ComboBox)
        If ComboBox354 IsNot Nothing Then
            RemoveHandler ComboBox354.SelectedIndexChanged, AddressOf OnProfileChanged
            RemoveHandler ComboBox354.SelectedIndexChanged, AddressOf OnGuardedChange
        End If
        ComboBox354 = value
        If ComboBox354 IsNot Nothing Then
            ' OnProfileChanged runs before OnGuardedChange for each selection change.
            AddHandler ComboBox354.SelectedIndexChanged, AddressOf OnProfileChanged
            AddHandler ComboBox354.SelectedIndexChanged, AddressOf OnGuardedChange
        End If
    End Sub

    Friend Function GetNameTextBox2() As TextBox
        Return TextBox355
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetNameTextBox2(value As TextBox)
        TextBox355 = value
    End Sub

    Friend Function GetImageDialog() As OpenFileDialog
        Return OpenFileDialog356
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetImageDialog(value As OpenFileDialog)
        OpenFileDialog356 = value
    End Sub

    Friend Function GetSizeRadio() As RadioButton
        Return RadioButton357
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetSizeRadio(value As RadioButton)
        If RadioButton357 IsNot Nothing Then
            RemoveHandler RadioButton357.CheckedChanged, AddressOf OnCheckedRefresh
        End If
        RadioButton357 = value
        If RadioButton357 IsNot Nothing Then
            AddHandler RadioButton357.CheckedChanged, AddressOf OnCheckedRefresh
        End If
    End Sub

    Friend Function GetEnableCheck2() As CheckBox
        Return CheckBox358
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetEnableCheck2(value As CheckBox)
        If CheckBox358 IsNot Nothing Then
            RemoveHandler CheckBox358.CheckedChanged, AddressOf OnGuardedChange
        End If
        CheckBox358 = value
        If CheckBox358 IsNot Nothing Then
            AddHandler CheckBox358.CheckedChanged, AddressOf OnGuardedChange
        End If
    End Sub

    Friend Function GetLoadImageButton() As Button
        Return Button359
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetLoadImageButton(value As Button)
        If Button359 IsNot Nothing Then
            RemoveHandler Button359.Click, AddressOf OnLoadImageClick
            RemoveHandler Button359.Click, AddressOf OnGuardedChange
        End If
        Button359 = value
        If Button359 IsNot Nothing Then
            ' OnLoadImageClick runs first, so OnGuardedChange sees the newly loaded image.
            AddHandler Button359.Click, AddressOf OnLoadImageClick
            AddHandler Button359.Click, AddressOf OnGuardedChange
        End If
    End Sub

    Private Sub OnLoadImageClick(sender As Object, e As EventArgs)
        Dim fileName As String
        Try
            ' The current ImageFolder is passed as the default, so it is kept when no preference
            ' has been stored yet.
            AppUtilities.ImageFolder = CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98548023), AppUtilities.ImageFolder))
            GetImageDialog().Title = StringDecoder.Decode(-98547999)
            GetImageDialog().Filter = StringDecoder.Decode(-98548085)
            GetImageDialog().InitialDirectory = AppUtilities.ImageFolder
            ' With single selection, FileName holds the one chosen path.
            GetImageDialog().Multiselect = False
            If GetImageDialog().ShowDialog() = DialogResult.OK Then
                fileName = GetImageDialog().FileName
                ' The folder is saved before the bitmap is opened, so a file that then fails to
                ' load still leaves its folder as the next starting directory.
                AppUtilities.ImageFolder = AppUtilities.GetFolderPath(fileName)
                PridaRix.modUserPreferences.SetPreference(StringDecoder.Decode(-98548023), AppUtilities.ImageFolder, True)

                Dim picture As New Bitmap(fileName)
                Dim imageHeight As Integer = picture.Height
                Dim imageWidth As Integer = picture.Width
                Dim ratio As Double
                If imageHeight > imageWidth Then
                    ' Keeps the divisor nonzero so the ratio stays finite.
                    If imageHeight = 0 Then imageHeight = 1
                    ' Scale so the longer side becomes 100 units; the ratio must be taken before
                    ' either dimension is overwritten below.
                    ratio = 100 / imageHeight
                Else
                    ' Same guard for the width, which is the longer or equal side in this branch.
                    If imageWidth = 0 Then imageWidth = 1
                    ratio = 100 / imageWidth
                End If
                ' Times 3 gives a longer side of 300 pixels with the aspect ratio kept. For a 1200
                ' x 800 picture the ratio is 100 / 1200, so the width becomes 300 and the height
                ' 200.
                imageHeight = CInt(3 * ratio * imageHeight)
                imageWidth = CInt(3 * ratio * imageWidth)

                Dim thumbnail As Image = picture.GetThumbnailImage(imageWidth, imageHeight, Nothing, IntPtr.Zero)
                picture.Dispose()
                GetPreviewPicture().SizeMode = PictureBoxSizeMode.CenterImage
                GetPreviewPicture().BackColor = GetBackgroundControl().BackColor
                GetPreviewPicture().Image = thumbnail
                ' The preview and DefaultImage hold the same Image object, so disposing it through
                ' one would also affect the other.
                AppUtilities.DefaultImage = thumbnail
                RefreshImageSettings()
                ' This only clears the local reference; the thumbnail stays alive through the
                ' preview and DefaultImage.
                thumbnail = Nothing
            End If
        Catch ex As Exception
            ' Any failure in choosing or loading the picture is only logged, and the preview keeps
            ' its previous image.
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
    End Sub

    Friend Function GetSettingsGroup() As GroupBox
        Return GroupBox360
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetSettingsGroup(value As GroupBox)
        GroupBox360 = value
    End Sub

    Friend Function GetSaveButton() As Button
        Return Button361
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetSaveButton2(value As Button)
        If Button361 IsNot Nothing Then
            RemoveHandler Button361.Click, AddressOf OnTestMessageClick
        End If
        Button361 = value
        If Button361 IsNot Nothing Then
            AddHandler Button361.Click, AddressOf OnTestMessageClick
        End If
    End Sub

    Private Sub OnTestMessageClick(sender As Object, e As EventArgs)
        Dim savedFirstValue As Integer
        Try
            Dim firstValue As Integer = AppUtilities.FirstTrackValue
            savedFirstValue = firstValue
            Dim savedSecondValue As Integer = AppUtilities.SecondTrackValue
            ' The track values from the form stand in for the stored ones only while the test
            ' message is built and sent; they are put back below.
            AppUtilities.FirstTrackValue = GetTrackBar1().Value
            AppUtilities.SecondTrackValue = GetTrackBar2().Value
            AppUtilities.FirstOption = GetCheckBox7().Checked
            AppUtilities.SecondOption = GetCheckBox8().Checked

            Dim message As String = GetEmailTextBox().Text
            ' The same current time is passed for both time arguments, because a test message has
            ' no real call times.
            message = AppUtilities.FormatTemplate(message, AppUtilities.KeepOnlyChars(AppUtilities.PrimaryNumber, StringDecoder.Decode(-98520705)), StringDecoder.Decode(-98471292), StringDecoder.Decode(-98538160), StringDecoder.Decode(-98537760), Now, Now, AppUtilities.SampleName)
            If AppUtilities.FirstOption Then
                message &= StringDecoder.Decode(-98375764)
            End If
            ' The separator is added only when both options are set, and these three appends must
            ' stay in this order so it falls between the two suffixes.
            If AppUtilities.FirstOption And AppUtilities.SecondOption Then
                message &= StringDecoder.Decode(-98553217)
            End If
            If AppUtilities.SecondOption Then
                message &= StringDecoder.Decode(-98376127)
            End If

            If Not AppUtilities.SendTestMessage(message, False) Then
                Beep()
                MsgBox(StringDecoder.Decode(-98376096), MsgBoxStyle.Information, StringDecoder.Decode(-98375978))
                ' Clearing DialogResult stops a modal form from closing, so the user can correct
                ' the settings after a failed send.
                DialogResult = DialogResult.None
            End If

            ' Only the two track values are restored. The option flags keep the checkbox values,
            ' and writing them back to the checkboxes keeps both in step.
            AppUtilities.FirstTrackValue = savedFirstValue
            AppUtilities.SecondTrackValue = savedSecondValue
            GetCheckBox7().Checked = AppUtilities.FirstOption
            GetCheckBox8().Checked = AppUtilities.SecondOption
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
    End Sub

    Friend Function GetEmailTextBox() As TextBox
        Return TextBox362
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetEmailTextBox(value As TextBox)
        If TextBox362 IsNot Nothing Then
            RemoveHandler TextBox362.TextChanged, AddressOf OnGuardedChange
        End If
        TextBox362 = value
        If TextBox362 IsNot Nothing Then
            AddHandler TextBox362.TextChanged, AddressOf OnGuardedChange
        End If
    End Sub

    Public WithEvents ExitButton As Button

    Friend Function GetAdvancedGroup() As GroupBox
        Return GroupBox364
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetAdvancedGroup2(value As GroupBox)
        GroupBox364 = value
    End Sub

    Friend Function GetHelpButton() As Button
        Return Button365
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetHelpButton(value As Button)
        If Button365 IsNot Nothing Then
            RemoveHandler Button365.Click, AddressOf OnHelpClick
        End If
        Button365 = value
        If Button365 IsNot Nothing Then
            AddHandler Button365.Click, AddressOf OnHelpClick
        End If
    End Sub

    Friend Function GetFilesGroup() As GroupBox
        Return GroupBox366
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetFilesGroup(value As GroupBox)
        GroupBox366 = value
    End Sub

    Friend Function GetWaitButton() As Button
        Return Button367
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetWaitButton(value As Button)
        If Button367 IsNot Nothing Then
            RemoveHandler Button367.Click, AddressOf OnCompactClick
        End If
        Button367 = value
        If Button367 IsNot Nothing Then
            AddHandler Button367.Click, AddressOf OnCompactClick
        End If
    End Sub

    Private Sub OnCompactClick(sender As Object, e As EventArgs)
        ' Each DoEvents lets the wait cursor and the disabled state show before CompactDatabase2
        ' blocks the UI thread.
        Me.UseWaitCursor = True
        Application.DoEvents()
        ' Disabling the form blocks further input while the compaction runs on this thread.
        Me.Enabled = False
        Application.DoEvents()
        CompactDatabase2(True)
        Me.UseWaitCursor = False
        Me.Enabled = True
    End Sub

    Friend Function GetNetworkGroup() As GroupBox
        Return GroupBox368
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetNetworkGroup(value As GroupBox)
        GroupBox368 = value
    End Sub

    Friend Function GetServerTextBox() As TextBox
        Return TextBox369
    End Function
End Class

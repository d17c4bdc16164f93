' Implements the image editor form's job hand-off, view reset, TIFF import and colour theming.
' OnBrowseClick loads a user-picked TIFF page by page into the image editor, normalises
' resolution, width, colour and compression, and saves the result to AppUtilities.RecentFileName
' before the page-destination dialog runs. ProcessQueuedJob and ShowDoneAndNotify drive late-bound
' calls on AppUtilities.AutomationFactory.Helper and swap which buttons are visible.
' ApplyColorScheme sets a theme label and panel from the active form name, then copies those
' colours onto prefixed controls in two groups. QueueProcessJob and QueueResetView post delegates
' to the UI thread with BeginInvoke.
Imports System.IO

Partial Public NotInheritable Class ImageEditorForm
    Inherits Form

#Region "Variable Declarations"

#End Region

    Private Sub ProcessQueuedJob()
        ' The outer Try catches failures in the UI setup below, and the inner Try catches failures
        ' in the late-bound calls. Either way the error is logged and nothing is rethrown.
        Try
            ' ===============================================================================
            AppUtilities.BackgroundFaxCheck = True 'check for background faxes
            ' ===============================================================================
            Me.SetPanelColors(SystemColors.Control, False)
            ' The form is reset to its idle look before the job starts: plain panel colours,
            ' status panel hidden, ExtraButton highlighted and enabled, then a refresh.
            Me.GetStatusPanel().Visible = False
            Me.ExtraButton.BackColor = HighlightColor
            Me.ExtraButton.Enabled = True
            Me.RefreshView()
            Try
                Dim wildCard As String = AppUtilities.PendingFileName
                ' The pending file is deleted before the helper runs, so any earlier copy cannot
                ' be picked up.
                AppUtilities.DeleteFileSafely(wildCard)
                ' ===============================================================================
                CallByName(CallByName(AppUtilities.AutomationFactory.Helper, StringDecoder.Decode(-98525299), CallType.Get), StringDecoder.Decode(-98525264), CallType.Let, False)
                AppUtilities.ProcessingStarted = True
                ' ===============================================================================
                Dim renameArgs() As Object = {AppUtilities.PendingFileCount, AppUtilities.PendingFileName}
                Dim renameResult As Object = CallByName(CallByName(AppUtilities.AutomationFactory.Helper, StringDecoder.Decode(-98525610), CallType.Get), StringDecoder.Decode(-98525607), CallType.Method, renameArgs)
                AppUtilities.PendingFileCount = CInt(renameArgs(0))
                AppUtilities.PendingFileName = CStr(renameArgs(1))
                ' A nonzero result is an error code. It is passed back to the helper to get
                ' readable text for the log. Zero means success.
                Dim effected As Integer = CInt(renameResult)
                ' ===============================================================================
                If effected <> 0 Then
                    Dim errorText As Object = CallByName(CallByName(AppUtilities.AutomationFactory.Helper, StringDecoder.Decode(-98525629), CallType.Get), StringDecoder.Decode(-98528676), CallType.Method, effected)
                    AppUtilities.WriteLog(CStr(StringDecoder.Decode(-98528005) & errorText), True, False)
                Else
                    AppUtilities.WriteLog(StringDecoder.Decode(-98525578), True, False)
                    ' On success the activity time is recorded and the progress label and
                    ' browse/save button give way to the show-editor button. This is the same swap
                    ' ShowDoneAndNotify makes.
                    Me.LastActivityTime = Now
                    Me.GetProgressLabel().Visible = False
                    Me.GetBrowseSaveButton().Visible = False
                    Me.GetShowEditorButton().Visible = True
                End If
            Catch ex As Exception
                AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " - " & ex.Message, True, False)
            End Try

        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " - " & ex.Message, True, False)
        End Try
    End Sub

    ''' <summary>
    ''' Event handler that makes the button swap and then calls a parameterless method on a helper
    ''' sub-object. A failure anywhere is only logged.
    ''' </summary>
    Private Sub ShowDoneAndNotify(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Me.GetProgressLabel().Visible = False
            Me.GetBrowseSaveButton().Visible = False
            Me.GetShowEditorButton().Visible = True
            CallByName(CallByName(AppUtilities.AutomationFactory.Helper, StringDecoder.Decode(-98525642), CallType.Get), StringDecoder.Decode(-98525639), CallType.Method)
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " - " & ex.Message, True, False)
        End Try
    End Sub

    Private Sub HandleResetClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.ResetView()
    End Sub

    ''' <summary>
    ''' Returns the editor view to its defaults: tool buttons disabled, zoom captions at 100%,
    ''' resolution box at 150, and the editor state and tools reset. Job settings are cleared last,
    ''' after the UI is rebuilt.
    ''' </summary>
    Private Sub ResetView()
        Me.GetFirstToolButton().Enabled = False
        Me.GetSecondToolButton().Enabled = False
        Me.GetThirdToolButton().Enabled = False
        Me.GetStatusPanel().BackColor = Me.GetBackgroundPanel().BackColor
        Me.SetPanelColors(SystemColors.Control, False)


        Me.GetToggleButton().Text = "100%"
        Me.GetResetButton().Text = "100%"
        Me.GetResolutionBox().Text = "150"

        Me.ResetEditorState()
        Me.ResetEditorTools()

        Me.ExtraButton.Enabled = True
        Me.RefreshView()
        ' The highlight colour is applied after RefreshView, so the refresh cannot overwrite it.
        Me.ExtraButton.BackColor = HighlightColor

        AppUtilities.ResetJobSettings()


    End Sub

    Private Sub OnBrowseClick(sender As Object, e As EventArgs)
        Try

            ' The whole form is disabled while the dialog and import run. It is re-enabled after
            ' End Try, so input comes back on every exit path.
            Me.Enabled = False


            ' The start folder is the directory part of the "Last Dir Opened" preference, with
            ' AppUtilities.BaseDirectory as the fallback when it is not set.
            Dim tifDir As String = AppUtilities.GetDirectoryPart(CStr(PridaRix.modUserPreferences.GetPreference("Last Dir Opened", AppUtilities.BaseDirectory)))
            Dim Message As String = StringDecoder.Decode(-98525498)
            Dim logMessage As String = String.Empty

            Dim sFilename As String = String.Empty

            ' Any earlier output file is removed first. File.Copy below is called without
            ' overwrite and throws if the target exists, and page 1 of the page-by-page export
            ' creates the file afresh.
            AppUtilities.DeleteFileSafely(AppUtilities.RecentFileName)


            Dim ofd As OpenFileDialog = Me.GetOpenDialog()
            ofd.Title = "Save Pages to Shared Folder - NOT HCFA or UB04 Forms!!"
            ofd.Filter = "Saved Tiff File (.TIF)|*.TIF"
            ofd.FileName = String.Empty
            ofd.InitialDirectory = tifDir
            ofd.Multiselect = False

            If ofd.ShowDialog = DialogResult.OK Then

                ' The chosen folder is saved as "Last Dir Opened" right away, so the next browse
                ' starts there even if the import then fails.
                PridaRix.modUserPreferences.SetPreference("Last Dir Opened", AppUtilities.GetDirectoryPart(ofd.FileName), True)
                PridaRix.modUserPreferences.SavePreferences(String.Empty)

                Dim count As Integer
                Dim pageCount As Integer

                Dim checkTarget As Object = CallByName(AppUtilities.AutomationFactory.Helper, StringDecoder.Decode(-98525925), CallType.Get)
                ' A zero result from the late-bound FileRename check means the file can be copied
                ' as-is. Any other value sends it through the full page-by-page conversion below.
                count = checkTarget.FileRename(ofd.FileName, 1, -1)

                If count = 0 Then

                    ' copy the selected file into the output directory that we use when importing the TIFF
                    File.Copy(ofd.FileName, AppUtilities.RecentFileName)

                Else

                    sFilename = StringDecoder.Decode(-98525915)
                    logMessage = CStr(sFilename & CallByName(CallByName(AppUtilities.AutomationFactory.Helper, StringDecoder.Decode(-98525753), CallType.Get), StringDecoder.Decode(-98528676), CallType.Method, count))

                    ' ImageCountFromFile returns an error code and fills pageCount through its
                    ' last argument. A nonzero code stops the import before any page is opened.
                    count = Me.GetImageEditor().ImageCountFromFile(ofd.FileName, 0, pageCount)

                    ' open the TIF and make sure it's a 200 DPI image
                    If count Then
                        MsgBox(Message, MsgBoxStyle.Information, "Unable to import image...")
                        Me.DialogResult = 0
                        AppUtilities.WriteLog(logMessage & " - " & count & " Bad File Error", True, False)
                        ' Each failure path shows the same message, sets DialogResult to 0 and
                        ' logs the code. Exit Try then jumps past the page-destination dialog to
                        ' the MemoryRelease and re-enable lines.
                        Exit Try
                    End If

                    ' Pages are numbered from 1. sFilename gathers a running description of every
                    ' page's changes and is logged once after the loop.
                    For x = 1 To pageCount
                        ' Change the message..
                        sFilename = sFilename & " Set To Page: " & x & " of " & pageCount & "..."
                        ' Open selected page
                        count = Me.GetImageEditor().FileOpen(ofd.FileName, 0, x)
                        ' If the error count is not 0 then stop'

                        If count Then

                            MsgBox(Message, MsgBoxStyle.Information, "Unable to import image...")

                            Me.DialogResult = 0

                            AppUtilities.WriteLog(logMessage & " - " & count & " Bad File Error", True, False)

                            Exit Try
                        End If

                        Dim xr As Integer = Me.GetImageEditor().PictureResX
                        Dim yr As Integer = Me.GetImageEditor().PictureResY

                        ' Make DPI 200 200
                        Dim sameRes As Boolean = True
                        ' Resolution rules. 200 by 100 or 200 by 200 is kept unchanged, and
                        ' sameRes is set False so the success check below is skipped. Any other
                        ' case with X at 200 becomes 200 by 200. When X is twice Y, for example
                        ' 600 by 300, it becomes 200 by 100. Anything else, for example 300 by
                        ' 300, becomes 200 by 200.
                        If xr = 200 Then
                            If yr = 100 Or yr = 200 Then
                                sameRes = False
                            Else
                                count = Me.GetImageEditor().PictureChangeRes(200, 200)

                                sFilename = sFilename & " Changing DPI from " & xr & " by " & yr & " to 200 200"
                            End If
                        Else


                            ' Coulc be 600 x 300
                            If xr = yr * 2 Then
                                count = Me.GetImageEditor().PictureChangeRes(200, 100)

                                sFilename = sFilename & " Changing DPI from " & xr & " by " & yr & " to 200 100"
                            Else
                                count = Me.GetImageEditor().PictureChangeRes(200, 200)

                                sFilename = sFilename & " Changing DPI from " & xr & " by " & yr & " to 200 200"
                            End If

                        End If

                        ' If ChangeRes was successful then change
                        If sameRes = True Then
                            If count = 0 Then
                                sFilename = sFilename & " Successful"
                            Else
                                MsgBox(Message, MsgBoxStyle.Information, "Unable to import image...")

                                Me.DialogResult = 0

                                AppUtilities.WriteLog(logMessage & " Change DPI failed to 200 200 or 200 100 - " & count & " Bad File Error", True, False)

                                Exit Try
                            End If
                        End If

                        ' Just the width is used
                        ' Old code spagetti FAX originals did not have a wide enough glass area
                        ' Standard document is 1728 by 2338 at 200dpi
                        Dim newWidth As Integer

                        ' Only process if not 1728 width
                        If Me.GetImageEditor().PictureWidth <> 1728 Then
                            ' For a page that is not 1728 wide, the height is scaled by the same
                            ' factor as the width. For example, 2550 by 3300 gives an aspect of
                            ' 1728/2550, about 0.6776, and Int(3300 * 0.6776...) = 2236.
                            Dim nheight As Integer = Me.GetImageEditor().PictureHeight  ' to keep the same ratio
                            Dim oldwidth As Integer = Me.GetImageEditor().PictureWidth
                            If oldwidth = 0 Then

                                MsgBox(Message, MsgBoxStyle.Information, "Unable to import image...")

                                Me.DialogResult = 0

                                AppUtilities.WriteLog(logMessage & " - Old Width was 0", True, False)

                                Exit Try

                            End If


                            newWidth = 1728
                            Dim aspect As Decimal
                            If oldwidth = 0 Then
                                aspect = 1
                            Else
                                aspect = newWidth / oldwidth
                            End If
                            ' Int truncates, so the new height is rounded down, never up.
                            Dim newHeight As Integer = Int(nheight * aspect)
                            count = Me.GetImageEditor().PictureResize(1728, newHeight, True)

                            If count = 0 Then
                                sFilename = sFilename & " Old Resize Size " & oldwidth & " by " & nheight & " changed to " & newWidth & " by " & newHeight & StringDecoder.Decode(-98526078)
                            Else
                                MsgBox(Message, MsgBoxStyle.Information, "Unable to import image...")

                                Me.DialogResult = 0

                                AppUtilities.WriteLog(logMessage & " - " & count & " Bad File Error", True, False)

                                Exit Try

                            End If

                        End If

                        ' If the color count = BW then keep it black and white
                        If Me.GetImageEditor().PictureColorCount <> 0 Then
                            ' Any page with a nonzero colour count is converted with argument 0.
                            ' Pages already at 0 are left as they are.
                            count = Me.GetImageEditor().ConvertColorCount(0)  ' BW
                            If count = 0 Then
                                sFilename = sFilename & " Successfully Converted To Black & White"
                            Else
                                MsgBox(Message, MsgBoxStyle.Information, "Unable to import image...")

                                Me.DialogResult = 0

                                AppUtilities.WriteLog(logMessage & " - " & count & " Bad File Error", True, False)

                                Exit Try

                            End If
                        End If

                        ' Compression values 0 to 5 are kept. Any other value is set to 0 before
                        ' saving, and the change is noted in the log text.
                        If Not (Me.GetImageEditor().TIFFCompression = 1 _
                            Or Me.GetImageEditor().TIFFCompression = 3 _
                            Or Me.GetImageEditor().TIFFCompression = 2 _
                            Or Me.GetImageEditor().TIFFCompression = 0 _
                            Or Me.GetImageEditor().TIFFCompression = 4 _
                            Or Me.GetImageEditor().TIFFCompression = 5) Then

                            Me.GetImageEditor().TIFFCompression = 0
                            sFilename = sFilename & " TIFF compression removed"

                        End If

                        ' Export to the directory that will be used to modify

                        If x = 1 Then
                            ' Page 1 creates the output file with FileSave, and each later page is
                            ' added to that file at index x. Page 1 must be saved first, or there
                            ' is no file to add to.
                            count = Me.GetImageEditor().FileSave(AppUtilities.RecentFileName, VelteVik.TxPictureType.ptTIFF)
                        Else
                            ' Adds this page to the saved tiff
                            count = Me.GetImageEditor().TIFFIncludePage(AppUtilities.RecentFileName, x)
                        End If

                        ' If error then stop
                        If count Then

                            ' delete the temp file created
                            AppUtilities.DeleteFileSafely(AppUtilities.RecentFileName)

                            MsgBox(Message, MsgBoxStyle.Information, "Unable to import image...")

                            Me.DialogResult = 0

                            AppUtilities.WriteLog(logMessage & " Saving CC XP TIFF failed - " & count & " Bad File Error", True, False)

                            Exit Try

                        End If


                    Next

                    ' Rename the saved file
                    Dim renameTarget As Object = CallByName(AppUtilities.AutomationFactory.Helper, StringDecoder.Decode(-98540547), CallType.Get)
                    ' The converted output goes through the same late-bound FileRename call as the
                    ' source. A nonzero result deletes the output and stops the import.
                    count = renameTarget.FileRename(AppUtilities.RecentFileName, 1, -1)

                    ' Verify there are no errors'
                    If count Then
                        ' delete the temp file created
                        AppUtilities.DeleteFileSafely(AppUtilities.RecentFileName)

                        MsgBox(Message, MsgBoxStyle.Information, "Unable to import image...")

                        Me.DialogResult = 0

                        AppUtilities.WriteLog(logMessage & " Renaming CC XP TIFF failed - " & count & " Bad File Error", True, False)

                        Exit Try

                    End If

                    sFilename = sFilename & StringDecoder.Decode(-98540576)
                    ' The accumulated per-page description is logged only when every page
                    ' converted, saved and renamed without error.
                    AppUtilities.WriteLog(sFilename, True, False)

                End If

                ' Change txt for Document Name field
                ' do not verify the txt'
                If Me.GetInputTextBox().Text.Length > 0 Then AppUtilities.DocumentName = Me.GetInputTextBox().Text


                '' Show Page destination modal
                If Not (IsNothing(AppUtilities.AutomationFactory.PageStampWindow) OrElse CBool(AppUtilities.AutomationFactory.PageStampWindow.IsDisposed)) Then AppUtilities.AutomationFactory.PageStampWindow = Nothing
                ' Any existing window reference is dropped and a fresh PageStampForm is shown
                ' modally. Because ShowDialog blocks, the temp file is deleted only after the user
                ' closes the dialog.
                AppUtilities.AutomationFactory.PageStampWindow = New PageStampForm
                AppUtilities.AutomationFactory.PageStampWindow.ShowDialog()
                AppUtilities.AutomationFactory.PageStampWindow.Dispose()
                AppUtilities.AutomationFactory.PageStampWindow = Nothing

                ' Clean up temp fax file 
                AppUtilities.DeleteFileSafely(AppUtilities.RecentFileName)

                ofd = Nothing

            End If

            ' Error msg'
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " - " & ex.Message, True, False)
        End Try
        ' Runs after a normal finish, after any Exit Try and after a caught exception, so the
        ' editor's memory is always released and the form re-enabled.
        Me.GetImageEditor().MemoryRelease()
        Me.Enabled = True
    End Sub

    Public Sub QueueProcessJob()
        ' Posts the InvokeReset delegate to the form's UI thread and returns without waiting. This
        ' lets other threads call it, but the form's window handle must already exist or
        ' BeginInvoke throws.
        Me.BeginInvoke(InvokeReset)
    End Sub

    Private Sub ApplyColorScheme()
        Try
            Dim dynObjectName As String = AppUtilities.ActiveFormName

            ' Only these four form names change colours. For any other name the label and panel
            ' keep their current colours, but the controls are still re-themed from them.
            Select Case dynObjectName
                Case "frmPhoneBook"
                    Me.GetThemeLabel().ForeColor = AppUtilities.ThemeColor
                Case "frmCalendarEvent"
                    Me.GetThemeLabel().BackColor = AppUtilities.ThemeColor
                Case "frmTimeSheet"
                    Me.GetThemePanel().BackColor = AppUtilities.ThemeColor
                Case "frmMainwindow"
                    Me.GetThemeLabel().ForeColor = Color.Black
                    Me.GetThemeLabel().BackColor = Color.LemonChiffon
                    Me.GetThemePanel().BackColor = Color.WhiteSmoke

            End Select

            ' Runs last so the controls pick up the label and panel colours just set.
            Me.ApplyThemeToControls()
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " - " & ex.Message, True, False)
        End Try

    End Sub

    Private Sub ApplyThemeToControls()
        ' ===============================================================================
        Dim ctl As Control
        Try
            ' Only direct children of the two groups are visited. Controls nested inside a child
            ' container are not themed.
            For Each ctl In Me.GetFirstGroup().Controls
                Me.ApplyThemeToControl(ctl)
            Next

            For Each ctl In Me.GetSecondGroup().Controls
                Me.ApplyThemeToControl(ctl)
            Next
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " - " & ex.Message, True, False)
        End Try
        ' ===============================================================================
    End Sub

    Private Sub ApplyThemeToControl(ByRef ctl As Control)
        ' ===============================================================================
        If ctl.Name.StartsWith("gme") Or ctl.Name.StartsWith("gmf") Then
            ctl.ForeColor = Me.GetThemeLabel().ForeColor
            ' A Tag of "NOT WHITE" takes the label's background colour. Any other Tag, or none,
            ' takes the panel's background colour.
            If ctl.Tag = "NOT WHITE" Then
                ctl.BackColor = Me.GetThemeLabel().BackColor
            Else
                ctl.BackColor = Me.GetThemePanel().BackColor
            End If
        End If
        ' ===============================================================================
    End Sub

    Private Sub OnBeepClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Beep()
    End Sub

    Public Sub QueueResetView()
        ' Like QueueProcessJob, this posts the InvokeRepaint delegate asynchronously to the UI
        ' thread and needs the window handle to exist.
        Me.BeginInvoke(InvokeRepaint)
    End Sub

#Region "Dynamic Loading"

#End Region

End Class

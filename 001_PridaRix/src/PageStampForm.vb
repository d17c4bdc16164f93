' Previews a received TIFF file page by page, can add a generated memo page to it, and then runs a
' scanner to save pages under a typed file name before handing the result on for upload and
' archiving. On load the recent file is copied into a lock copy kept whole and a crash copy with
' page 1 excluded. createValidAccept rebuilds the recent file from one of these on every option
' change, and setImage reopens it at PageSelect. Text edits only mark a rebuild as pending, while
' checkbox changes and leaving the entry group trigger it through DisplayScan.
Imports System.IO
Imports VelteVik

Public NotInheritable Class PageStampForm

    ''' <summary>
    ''' Page count read from the recent file; the stamp block recounts it and adds one for the page
    ''' it draws.
    ''' </summary>
    Dim PageCnt As Integer
    Dim PageSelect As Integer
    ''' <summary>
    ''' Page count taken once at load; createValidAccept uses it to refuse leaving out the only
    ''' page.
    ''' </summary>
    Dim PageUbound As Integer
    Dim status As Integer
    ''' <summary>
    ''' Stays True until load finishes, so handlers fired while load sets controls do nothing; if
    ''' the file has no pages it never becomes False.
    ''' </summary>
    Dim IsSettingParams As Boolean = True
    Dim filterDesc As String = "Tagged Image File Format (*.TIF)|*.TIF"
    Dim CurPageNo As Integer
    ''' <summary>
    ''' Set True by edits; DisplayScan rebuilds only while it is True and then clears it.
    ''' </summary>
    Dim disableScanRefresh As Boolean = False


    Private Sub FormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Icon = Resources.GetPridaRixIcon()
        AutomationFactory.PageStampWindow = Me

        Dim thisFormName As String = Me.Name
        Dim thisFormLoc As Point = WindowLayout.LoadWindowPosition(thisFormName)
        Me.Name = thisFormName
        Me.Location = thisFormLoc
        Me.Text = "Page Scan"

        ' Closes before any working copy is made, so nothing needs cleaning up.
        If Not CCLDatabaseExists Then
            MsgBox("The database could not be found.", MsgBoxStyle.Information, "PridaRix")
            Me.DialogResult = Windows.Forms.DialogResult.None
            Me.Close()
            Exit Sub
        End If

        ' Stale copies are deleted first because File.Copy without overwrite throws when the
        ' destination already exists.
        DeleteFileSafely(LockFileName)
        DeleteFileSafely(CrashFileName)
        File.Copy(RecentFileName, LockFileName)
        File.Copy(RecentFileName, CrashFileName)

        Dim scannerDpi As Integer = ImageEditor.ScannerHorzDPI
        ' Only 200 selects the 200 radio; any other value falls back to 100, and values other than
        ' 100 are also logged, so a reported 300 gives the 100 radio and a log entry.
        Select Case scannerDpi
            Case 200
                Dpi200Radio.Checked = True
            Case Else
                Dpi100Radio.Checked = True
                If scannerDpi <> 100 Then
                    WriteLog("Expect scanner vertical DPI of 200 or 100.  Scanner reported " & CStr(scannerDpi) & ".", True, False)
                End If
        End Select

        ' The crash copy becomes the version used when the first page is to be left out.
        ImageEditor.TIFFExcludePage(CrashFileName, 1)
        status = ImageEditor.ImageCountFromFile(RecentFileName, TxPictureType.ptTIFF, PageCnt)
        If status <> 0 Then
            WriteLog("imageEdit error = " + ImageEditor.GetErrorMsg(status), True, False)
        End If

        PageUbound = PageCnt
        ' A failed or zero count closes the form with IsSettingParams still True.
        If PageCnt < 1 Then
            Me.Close()
        Else
            CodeTextBox.Text = gcPageNo
            PageSelect = 1
            OverwriteCheck.Checked = True

            ImageEditor.CustomCursor = LoadCursor(0, gnCursor)
            ImageEditor.CustomCursorEnabled = True

            ' OverwriteCheck was just checked, so the first build uses the full lock copy.
            setImage()

            IsSettingParams = False
        End If

        ' A pending file name is consumed once and cleared so it is not reused on the next open.
        If gnScanOpt.Length > 0 Then
            FileNameTextBox.Text = gnScanOpt
            gnScanOpt = String.Empty
        End If

    End Sub

    ''' <summary>
    ''' Removes both working copies, saves the window position and resets the shared page number to
    ''' 1.
    ''' </summary>
    Private Sub FormClosingForm(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        DeleteFileSafely(LockFileName)
        DeleteFileSafely(CrashFileName)
        Dim thisFormName As String = Me.Name
        Dim thisFormLoc As Point = Me.Location
        WindowLayout.SaveWindowPosition(thisFormName, thisFormLoc)
        Me.Name = thisFormName
        ImageEditor = Nothing
        gnPageNo = 1
    End Sub


    ''' <summary>
    ''' Only marks a rebuild as pending, so the memo page is not redrawn on every keystroke; the
    ''' redraw waits for the mouse to leave the entry group or for a checkbox change.
    ''' </summary>
    Private Sub txtTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles NameTextBox.TextChanged, CodeTextBox.TextChanged, DateTextBox.TextChanged, _
    MemoTextBox.TextChanged

        If Not IsSettingParams Then

            disableScanRefresh = True

        End If

    End Sub


    ''' <summary>
    ''' Sets the pending flag before calling DisplayScan, so a checkbox change always rebuilds and
    ''' returns to page 1.
    ''' </summary>
    Private Sub chkCheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles OverwriteCheck.CheckedChanged, StampCheck.CheckedChanged, PageNumberCheck.CheckedChanged

        If Not IsSettingParams Then

            disableScanRefresh = True

            DisplayScan()

        End If

    End Sub


    Private Sub DisplayScan()
        If disableScanRefresh Then

            createValidAccept()
            PageSelect = 1
            setImage()

            disableScanRefresh = False

        End If
    End Sub


    Private Sub createValidAccept()

        ' Deleted first because the File.Copy calls below do not overwrite.
        File.Delete(RecentFileName)

        If OverwriteCheck.Checked Then
            File.Copy(LockFileName, RecentFileName)
        Else
            ' With one page, leaving it out would give an empty file, so the full copy is used and
            ' the box is re-checked, which fires chkCheckedChanged again.
            If PageUbound = 1 Then
                MsgBox("The only received page cannot be left out.", MsgBoxStyle.Information, "PridaRix")
                Me.DialogResult = Windows.Forms.DialogResult.None
                File.Copy(LockFileName, RecentFileName)
                OverwriteCheck.Checked = True
            Else
                File.Copy(CrashFileName, RecentFileName)
            End If
        End If


        ' Draws a new 1728 by 800 black-and-white page holding the entry fields, the memo and an
        ' optional page number.
        If StampCheck.Checked = True Then
            ' Memo Scan Block

            Dim result As Integer

            ImageEditor.DrawFillMode = TxFillMode.fmTransparent
            ImageEditor.DrawFillColor = System.Drawing.Color.White
            ImageEditor.DrawLineColor = System.Drawing.Color.Black

            ' The horizontal resolution stays 200 and only the vertical one follows the radio
            ' choice.
            If Dpi200Radio.Checked = True Then
                result = ImageEditor.FileNew(1728, 800, TxColorCount.ccBlackWhite, 200, 200)
            Else
                result = ImageEditor.FileNew(1728, 800, TxColorCount.ccBlackWhite, 200, 100)
            End If

            If result Then WriteLog("imageEdit error = " & ImageEditor.GetErrorMsg(result), True, False)

            ImageEditor.TextFontItalic = False

            Dim intVerticalSpacing As Integer = 10
            Dim intHorizCoordinate As Integer = 32
            Dim intDateHorizCoor As Integer = 864
            Dim intMemosHorizCoor As Integer = 1688
            Dim intVerticalOffset As Integer = 160
            ' Row height is the font height plus 10; a 30-pixel font gives 40-pixel rows.
            Dim intVertSingleSpace As Integer = ImageEditor.TextCalcFontHeight + intVerticalSpacing

            ImageEditor.DrawFillMode = TxFillMode.fmTransparent
            ' Header box spans x 22 to 1698; with 40-pixel rows its top is 150 and its bottom is
            ' 160 + 80 + 10 = 250.
            ImageEditor.DrawRectangle(intHorizCoordinate - intVerticalSpacing, intVerticalOffset - intVerticalSpacing, intMemosHorizCoor + intVerticalSpacing, intVerticalOffset + intVertSingleSpace * 2 + intVerticalSpacing)

            writeNextMemoItem(intHorizCoordinate, intVerticalOffset, "Cust. Ref.:  ", NameTextBox.Text)

            writeNextMemoItem(intDateHorizCoor, intVerticalOffset, "Client ID:   ", CodeTextBox.Text)

            intVerticalOffset = intVerticalOffset + intVertSingleSpace

            writeNextMemoItem(intHorizCoordinate, intVerticalOffset, "Subj. Mtr.: ", DateTextBox.Text)

            writeNextMemoItem(intDateHorizCoor, intVerticalOffset, "Date:   ", Format(Now, DateFormat & DateFormat2))

            ' Two advances leave a blank row between header and memo, so with 40-pixel rows the
            ' labels sit at 160 and 200 and the memo starts at 280.
            intVerticalOffset = intVerticalOffset + intVertSingleSpace

            intVerticalOffset = intVerticalOffset + intVertSingleSpace

            ' Memo box is ten rows deep, while the memo text below is clipped to 400 pixels.
            ImageEditor.DrawRectangle(intHorizCoordinate - intVerticalSpacing, intVerticalOffset - intVerticalSpacing, intMemosHorizCoor + intVerticalSpacing, intVerticalOffset + 10 * intVertSingleSpace)

            result = ImageEditor.TextWriteMemo(intHorizCoordinate, intVerticalOffset, intMemosHorizCoor + intVerticalSpacing, intVerticalOffset + 400, MemoTextBox.Text)

            ' Recount of the file on disk, used in the page-number label before the drawn page is
            ' added.
            result = ImageEditor.ImageCountFromFile(RecentFileName, TxPictureType.ptTIFF, PageCnt)

            ' Eleven rows below the memo start; with 40-pixel rows that is 280 + 440 = 720, inside
            ' the 800-pixel page.
            intVerticalOffset = intVerticalOffset + intVertSingleSpace * 11

            If PageNumberCheck.Checked = True Then
                writeNextMemoItem(intHorizCoordinate, intVerticalOffset, "Page No.: " & PageCnt, String.Empty)
            End If

            ' Adds the drawn image to the recent file at position 1, and the count is raised to
            ' match.
            ImageEditor.TIFFIncludePage(RecentFileName, 1)
            PageCnt += 1
        End If

    End Sub


    Private Sub setImage()
        createValidAccept()

        ' PageSelect is the 1-based page shown; a failed open is only logged.
        status = ImageEditor.FileOpen(RecentFileName, TxPictureType.ptTIFF, PageSelect)
        If status <> 0 Then
            WriteLog("imageEdit.FileOpen Error = " + ImageEditor.GetErrorMsg(status), True, False)
        End If

        ImageEditor.ZoomToFit(TxFitMode.fmFitToPage)

    End Sub

    Private Sub NextPageButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextPageButton.Click
        ShowNextPage()
    End Sub

    Private Sub PreviousPageButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviousPageButton.Click
        ShowPreviousPage()
    End Sub

    Private Sub EntryGroupMouseLeave() Handles EntryGroup.MouseLeave
        If Not IsSettingParams Then
            DisplayScan()
        End If
    End Sub

    ''' <summary>
    ''' Wheel down moves to the next page and wheel up to the previous one.
    ''' </summary>
    Private Sub FormMouseWheel(ByVal sender As Object, ByVal E As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        If E.Delta < 0 Then
            ShowNextPage()
        Else
            ShowPreviousPage()
        End If
    End Sub

    ''' <summary>
    ''' Writes the label in regular type and the value in bold right after the label's measured
    ''' width; an empty label or value is skipped, so "Page No.: 3" with an empty value draws only
    ''' the label.
    ''' </summary>
    Private Sub writeNextMemoItem(ByVal powerPoint_X As Integer, ByVal powerPoint_Y As Integer, ByVal displayText As String, ByVal displayValue As String)

        If displayText.Length > 0 Then
            ImageEditor.TextFontBold = False
            status = ImageEditor.TextWriteLine(powerPoint_X, powerPoint_Y, -1, -1, displayText)
            If status Then
                WriteLog("imageEdit error = " + ImageEditor.GetErrorMsg(status), True, False)
            End If
        End If

        If displayValue.Length > 0 Then
            Dim widthX As Integer = powerPoint_X + ImageEditor.TextCalcWidth(displayText)
            ImageEditor.TextFontBold = True
            status = ImageEditor.TextWriteLine(widthX, powerPoint_Y, -1, -1, displayValue)
            If status Then
                WriteLog("imageEdit error = " + ImageEditor.GetErrorMsg(status), True, False)
            End If
        End If

    End Sub

    Private Sub imageEditMouseDown(ByVal sender As System.Object, ByVal e As AxVelteVik.IKDImageEvents_OnImageMouseDownEvent) Handles ImageEditor.OnImageMouseDown
        ' Ignored until load has finished; otherwise opens a modal scan request for the page
        ' shown.
        If IsSettingParams Then Exit Sub
        gnPageNo = PageSelect
        AutomationFactory.ScanRequestForm = New ScanRequest
        AutomationFactory.ScanRequestForm.ShowDialog()
        AutomationFactory.ScanRequestForm.Dispose()
        AutomationFactory.ScanRequestForm = Nothing
    End Sub

    ''' <summary>
    ''' ScanButtonActive is set while the dialog is open and cleared after the Try block, even when
    ''' an exception is logged.
    ''' </summary>
    Private Sub ScanButtonClick() Handles ScanButton.Click

        Try
            ScanButtonActive = True

            ' A new viewer is always built; FontViewerIsNew is True when none existed or the old
            ' one was hidden.
            If AutomationFactory.FontViewer Is Nothing OrElse AutomationFactory.FontViewer.IsDisposed Then
                AutomationFactory.FontViewer = New FontViewerForm
                FontViewerIsNew = True
            Else
                FontViewerIsNew = Not AutomationFactory.FontViewer.Visible
                AutomationFactory.FontViewer = Nothing
                Application.DoEvents()
                AutomationFactory.FontViewer = New FontViewerForm
                Application.DoEvents()
            End If

            FontViewerResult = String.Empty
            AutomationFactory.FontViewer.ShowDialog()
            AutomationFactory.FontViewer.Dispose()
            ' Text left in StatusText by the dialog becomes the file name and is then cleared.
            FileNameTextBox.Text = StatusText
            StatusText = String.Empty

        Catch ex As Exception
            WriteLog(ErrorPrefix & ex.TargetSite.Name & " exception error: " & ex.Message, True, False)
        End Try

        ScanButtonActive = False

    End Sub

    Private Sub OkButtonClick(sender As Object, e As EventArgs) Handles OkButton.Click

        Dim scanner As Object
        ' Override state is captured so it can be restored after ApplyOverride(False) turns it off
        ' for the scan.
        Dim overrideState As Boolean = AutomationFactory.MainForm.OverrideCheck.Checked

        Try

            ' An empty name keeps the form open before anything is changed, so nothing needs
            ' restoring.
            If FileNameTextBox.Text.Length = 0 Then
                MsgBox("Please enter a file name.", MsgBoxStyle.Information, "PridaRix")
                Me.DialogResult = Windows.Forms.DialogResult.None
                Exit Sub
            End If

            scanner = AutomationFactory.Scanner
            ApplyOverride(False)
            Me.Enabled = False
            status = scanner.Source.Open
            ScanStarted = True

            ' This exit runs inside the Try, so it restores the form and override itself.
            If ScanCancelled Then
                MsgBox("The scanner is not available.", MsgBoxStyle.OkOnly)
                Me.Enabled = True
                ApplyOverride(overrideState)
                Exit Sub
            End If

            status = scanner.Acquire.ToFile(FileNameTextBox.Text, 0)
            If status <> 0 Then
                WriteLog("Scan error = " & scanner.Errors.Describe(status), True, False)
            End If

            ' First loop waits up to about ten seconds, polling each second, for the scanner to
            ' report busy; the second waits until it is idle again, and DoEvents keeps the window
            ' painting.
            Dim endTime As DateTime = Now
            Dim waitTime As DateTime = endTime.AddSeconds(10)
            While Not scanner.BusyStatus
                Application.DoEvents()
                Threading.Thread.Sleep(1000)
                If Now > waitTime Then    'this is a loop to keep monitoring the running status of the exe 
                    Exit While
                End If
            End While

            While scanner.BusyStatus
                Application.DoEvents()
                Threading.Thread.Sleep(500)
            End While

            Me.Enabled = True
            WriteActivityLog("Scan", "Scanned pages saved as " & FileNameTextBox.Text, 6)
            ' Upload key keeps digits only, so "Scan_0042.tif" becomes "0042".
            QueueFileUpload(KeepOnlyChars(FileNameTextBox.Text, "0123456789"), "Scan", True)
            Dim clrNo As Integer = DateChecker.setClrNo()
            ' If the recent file can be opened, a temporary copy is passed to ArchiveWriter and
            ' deleted; otherwise the DateChecker delete and expiry updates run for the same
            ' number.
            If WaitForFileAccess(RecentFileName, 500, 100) Then
                DeleteFileSafely(PrimaryLogFileName)
                File.Copy(RecentFileName, PrimaryLogFileName)
                ArchiveWriter.bwtUpdt(clrNo, PrimaryLogFileName)
                DeleteFileSafely(PrimaryLogFileName)
            Else
                DateChecker.initUpdtImgDel(clrNo, False)
                DateChecker.initUpdtDocDel(clrNo, False)
                DateChecker.updtExpDat(clrNo)
            End If

            ApplyPendingActions(False, False, True, False)
            Application.DoEvents()
            scanner = Nothing

        Catch ex As Exception
            ' The form is re-enabled on failure, and the override is restored below on both paths.
            WriteLog(ErrorPrefix & ex.TargetSite.Name & " exception error: " & ex.Message, True, False)
            Me.Enabled = True
        End Try

        ApplyOverride(overrideState)

    End Sub

End Class

' Imports the phone numbers of the user's Google contacts into the application through a tabbed
' wizard form. Option controls are restored from user preferences on load and written back on
' closing, and GettingOptions keeps the change handlers idle until loading ends. Each tab change
' re-runs the validation that enables or disables sign-in. Sign-in opens the browser with a
' PKCE-style challenge and catches the redirect on a loopback HttpListener; after the returned
' state is checked, ExchangeToken posts the code and GetContacts fills allContacts through
' FetchContacts. The sign-in handler then walks allContacts and passes each phone number, with a
' name, a type label and an optional thumbnail, to AppUtilities.ImportContactNumber.
Imports Google.Apis.Auth.OAuth2
Imports Google.Apis.PeopleService.v1
Imports Google.Apis.PeopleService.v1.Data
Imports Google.Apis.Services
Imports System.Threading

Partial Public NotInheritable Class ContactsExportForm
    ''' <summary>
    ''' True from construction until the end of Load, so handlers that return early on it ignore
    ''' control changes made while preferences are being restored.
    ''' </summary>
    Dim GettingOptions As Boolean
    ''' <summary>
    ''' Filled by GetContacts during sign-in and read by the import loop in SignInButton_Click;
    ''' stays Nothing if FetchContacts fails.
    ''' </summary>
    Dim allContacts As IList(Of Person)

    Public Sub New()
        GettingOptions = True
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Each control is restored from a preference key and written back to the same key in
    ''' FormClosing, so the two lists of keys must stay paired.
    ''' </summary>
    Private Sub ContactsExportForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = Resources.GetPridaRixIcon()                     'Put icon in top left corner of form
        Me.FilterTextBox.Text = PridaRix.modUserPreferences.GetPreference("importFirstName", String.Empty)
        Me.GroupCombo.Text = PridaRix.modUserPreferences.GetPreference("importLastName", String.Empty)
        Me.DestinationCombo.Text = PridaRix.modUserPreferences.GetPreference("importPhone1", String.Empty)
        Me.RememberChoiceCheckBox.Checked = PridaRix.modUserPreferences.GetPreference("importMerge", False)
        Me.IncludePhotosCheckBox.Checked = PridaRix.modUserPreferences.GetPreference("ImportIgnore1", False)
        Me.PhotoCheckBox.Checked = PridaRix.modUserPreferences.GetPreference("importIgnorePrefix", False)
        ' Maps the stored target code to a radio button: "cc" to ModeNoneRadio, "sk" to
        ' ModeOneRadio, and anything else, including the "p4" default, to ModeTwoRadio;
        ' returnImportTarget performs the reverse mapping.
        Select Case CStr(PridaRix.modUserPreferences.GetPreference("importTarget", "p4"))
            Case "cc"
                Me.ModeNoneRadio.Checked = True
            Case "sk"
                Me.ModeOneRadio.Checked = True
            Case Else
                Me.ModeTwoRadio.Checked = True
        End Select
        Me.GettingOptions = False       'This prevents events for the form object from being raised when the form first loads
    End Sub

    ''' <summary>
    ''' Text values are saved only when non-empty, so clearing a box leaves the previously stored
    ''' value in place; check boxes and the target code are saved every time.
    ''' </summary>
    Private Sub ContactsExportForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Me.FilterTextBox.Text.Length > 0 Then PridaRix.modUserPreferences.SetPreference("importFirstName", Me.FilterTextBox.Text, True)
        If Me.GroupCombo.Text.Length > 0 Then PridaRix.modUserPreferences.SetPreference("importLastName", Me.GroupCombo.Text, True)
        If Me.DestinationCombo.Text.Length > 0 Then PridaRix.modUserPreferences.SetPreference("importPhone1", Me.DestinationCombo.Text, True)
        PridaRix.modUserPreferences.SetPreference("importMerge", Me.RememberChoiceCheckBox.Checked, True)
        PridaRix.modUserPreferences.SetPreference("ImportIgnore1", Me.IncludePhotosCheckBox.Checked, True)
        PridaRix.modUserPreferences.SetPreference("importIgnorePrefix", Me.PhotoCheckBox.Checked, True)
        PridaRix.modUserPreferences.SetPreference("importTarget", returnImportTarget(), True)
        ' Writes the preferences set above; without this call they would not be persisted when the
        ' form closes.
        PridaRix.modUserPreferences.SavePreferences(String.Empty)
    End Sub

    ''' <summary>
    ''' Back is disabled on the first tab by MainTabControl_SelectedIndexChanged, so through the
    ''' buttons this never moves below index 0.
    ''' </summary>
    Private Sub BackButton_Click(sender As Object, e As EventArgs) Handles BackButton.Click
        With Me.MainTabControl
            .SelectedIndex = .SelectedIndex - 1
        End With
    End Sub

    ''' <summary>
    ''' Runs the whole sign-in and import: browser sign-in, redirect capture, token exchange,
    ''' contact fetch, then import of each phone number. The form stays disabled throughout and is
    ''' re-enabled on every exit path shown below.
    ''' </summary>
    Private Async Sub SignInButton_Click(sender As Object, e As EventArgs) Handles SignInButton.Click
        Dim WorkingText As String
        Dim messageStyle As MsgBoxStyle
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Me.SignInButton.Image = Resources.GetPridaRix()
        Me.Refresh()
        ' Refresh and DoEvents let the wait cursor and new button image paint before the
        ' long-running work starts.
        Application.DoEvents()
        'disable buttons so that the form cannot be closed mid import
        Me.Enabled = False
        WorkingText = String.Empty
        ' The import loop sets IsUpdating to True, so the earlier value is kept here and restored
        ' after the import.
        Dim previousSyncFlag As Boolean = AppUtilities.IsUpdating
        ' Read once up front; it decides whether the one-time setup calls run before the first
        ' contact and whether the log window is hidden afterwards.
        Dim isSignedIn As Boolean = CBool(CallByName(AppUtilities.AutomationFactory.hwg, StringDecoder.qj(-98545441), CallType.Get))
        Dim resetOutput As Boolean = True
        AppUtilities.WriteLog(StringDecoder.qj(-98545470), True, False)
        AppUtilities.WriteLog(StringDecoder.qj(-98504956), False, False)
        Dim listener As System.Net.HttpListener = Nothing
        Try
            Dim contactName As String = String.Empty
            Dim phoneType As String = String.Empty
            ' Captured once, so all imported numbers use the target chosen at the moment sign-in
            ' started.
            Dim modeValue As String = returnImportTarget()
            ' Despite its name, this holds a random 32-byte token that goes into the browser URL
            ' and must equal the incomingState value the redirect brings back.
            Dim clientId As String = GenerateRandomToken(32)
            Dim codeVerifier As String = GenerateRandomToken(32)
            ' The verifier stays local and is sent only with the token exchange, while its SHA-256
            ' hash in URL-safe Base64 goes into the browser URL; the server can then match the
            ' two.
            Dim codeChallenge As String = ToBase64Url(ComputeSha256(codeVerifier))
            ' A loopback address with a port found free at this moment; the same text is the
            ' listener prefix and the redirect URI sent in both requests.
            Dim redirectUri As String = String.Format(StringDecoder.qj(-98545517), System.Net.IPAddress.Loopback, GetFreeLoopbackPort())
            AppendLog(StringDecoder.qj(-98545527) & redirectUri)
            listener = New System.Net.HttpListener()
            listener.Prefixes.Add(redirectUri)
            AppendLog(StringDecoder.qj(-98545498))
            listener.Start()
            Process.Start(String.Format(StringDecoder.qj(-98543792), StringDecoder.qj(-98543654), Uri.EscapeDataString(redirectUri), "YOUR_GOOGLE_CLIENT_ID", clientId, codeChallenge, StringDecoder.qj(-98544060)))

            ' Waits for exactly one browser redirect, for at most five minutes, so an abandoned
            ' sign-in ends in the Catch below and gives the form back. The listener is stopped
            ' after answering it, so later hits on the port are not served.
            Dim contextTask As Task(Of System.Net.HttpListenerContext) = listener.GetContextAsync()
            If Await Task.WhenAny(contextTask, Task.Delay(TimeSpan.FromMinutes(5))) IsNot contextTask Then Throw New TimeoutException()
            ' The redirect context is received once and answered with a fixed page before anything
            ' in its query string is checked.
            Dim context As Object = contextTask.Result
            Me.Activate()
            Dim response As Object = context.Response
            Dim responseString As String = String.Format(StringDecoder.qj(-98544014))
            Dim buffer As Byte() = System.Text.Encoding.UTF8.GetBytes(responseString)
            response.ContentLength64 = buffer.Length
            Dim responseOutput As Object = response.OutputStream
            Await responseOutput.WriteAsync(buffer, 0, buffer.Length)
            responseOutput.Close()
            ' Stopping right after answering ensures only this one redirect is processed.
            listener.Stop()
            AppendLog(StringDecoder.qj(-98544307))

            ' When the redirect carries the first checked parameter, its value is logged and
            ' sign-in ends. These early Returns still run Finally, but they skip the summary log,
            ' message box and cursor reset; IsUpdating has not been changed yet.
            If context.Request.QueryString.Get(StringDecoder.qj(-98544369)) IsNot Nothing Then
                AppendLog(String.Format(StringDecoder.qj(-98544333), context.Request.QueryString.Get(StringDecoder.qj(-98544369))))
                Me.Enabled = True
                Return
            End If
            ' Both the code and the state parameter must be present; otherwise the full query
            ' string is logged and sign-in ends.
            If context.Request.QueryString.Get(StringDecoder.qj(-98544137)) Is Nothing OrElse context.Request.QueryString.Get(StringDecoder.qj(-98544147)) Is Nothing Then
                AppendLog(StringDecoder.qj(-98544239) & context.Request.QueryString.ToString())
                Me.Enabled = True
                Return
            End If

            Dim code As String = CStr(context.Request.QueryString.Get(StringDecoder.qj(-98544137)))
            Dim incomingState As Object = context.Request.QueryString.Get(StringDecoder.qj(-98544147))
            ' A state that differs from the token sent in the browser URL means the redirect does
            ' not belong to this sign-in, so it is rejected.
            If Not Object.Equals(incomingState, clientId) Then
                AppendLog(String.Format(StringDecoder.qj(-98544549), incomingState))
                Me.Enabled = True
                Return
            End If
            AppendLog(StringDecoder.qj(-98544533) & code)

            ' On return allContacts is filled, or is Nothing if fetching failed; in that case
            ' Count below throws and the outer Catch reports "Error occured.".
            Await ExchangeToken(code, codeVerifier, redirectUri)

            ' Contacts without Names are skipped. Nothing is prepared or flagged as updating until
            ' the first named contact is reached.
            For index As Integer = 0 To allContacts.Count - 1
                If allContacts(index).Names IsNot Nothing Then
                    Dim person As Person = allContacts(index)
                    ' One-time setup before the first import: two extra calls are made only when
                    ' not already signed in, then one more call runs and IsUpdating is set.
                    If resetOutput Then
                        resetOutput = False
                        If Not isSignedIn Then
                            CallByName(AppUtilities.AutomationFactory.hwg, StringDecoder.qj(-98544626), CallType.Method)
                            CallByName(AppUtilities.AutomationFactory.hwg, StringDecoder.qj(-98544591), CallType.Method)
                        End If
                        CallByName(AppUtilities.AutomationFactory.hwg, StringDecoder.qj(-98544604), CallType.Method)
                        AppUtilities.IsUpdating = True
                    End If

                    ' Only the first name entry is used. Because VB string comparison treats
                    ' Nothing as equal to String.Empty, a missing display name also falls back:
                    ' first to the first organization, whose absence is swallowed by the empty
                    ' Catch, then to a fixed text.
                    contactName = person.Names(0).DisplayName
                    AppendLog(contactName)
                    Try
                        If contactName = String.Empty Then
                            contactName = person.Organizations(0).Name.ToString()
                        End If
                    Catch ex As Exception
                    End Try
                    If contactName = String.Empty Then
                        contactName = StringDecoder.qj(-98528418)
                    End If

                    ' An image is attempted only when PhotoCheckBox is checked; any download or
                    ' decoding failure leaves the contact without an image instead of stopping the
                    ' import.
                    Dim contactImage As Image = Nothing
                    If Me.PhotoCheckBox.Checked AndAlso person.Photos IsNot Nothing Then
                        Try
                            Dim firstPhoto As Photo = person.Photos.FirstOrDefault()
                            Using photoStream As System.IO.Stream = GetStreamFromURL(firstPhoto.Url)
                            If firstPhoto Is Nothing Then
                                contactImage = Nothing
                            Else
                                Using original As New Bitmap(photoStream)
                                ' The longer side is scaled to 100 and then tripled, so the
                                ' thumbnail's longer side is 300 and the aspect ratio is kept. For
                                ' 640x480: scale = 100/640 = 0.15625, width = 3*0.15625*640 = 300,
                                ' height = 3*0.15625*480 = 225. A square image takes the width
                                ' branch.
                                Dim height As Integer = original.Height
                                Dim width As Integer = original.Width
                                Dim scale As Double
                                If height > width Then
                                    If height = 0 Then height = 1
                                    scale = 100 / height
                                Else
                                    If width = 0 Then width = 1
                                    scale = 100 / width
                                End If
                                height = CInt(3 * scale * height)
                                width = CInt(3 * scale * width)
                                contactImage = original.GetThumbnailImage(width, height, Nothing, IntPtr.Zero)
                                End Using
                            End If
                            End Using
                        Catch ex As Exception
                            contactImage = Nothing
                        End Try
                    End If

                    ' Every number that has a Value is imported separately under the same contact
                    ' name and image.
                    If person.PhoneNumbers IsNot Nothing Then
                        For Each phone As PhoneNumber In person.PhoneNumbers
                            If phone.Value IsNot Nothing Then
                                phoneType = String.Empty
                                If phone.Type IsNot Nothing Then
                                    Try
                                        phoneType = phone.Type.ToString()
                                        ' Keeps only the text after the last occurrence of the
                                        ' separator; when none is found LastIndexOf gives -1 and
                                        ' Remove(0, 0) leaves the text unchanged. Underscores then
                                        ' become spaces and words are capitalised, so "work_fax"
                                        ' becomes "Work Fax".
                                        phoneType = phoneType.Remove(0, phoneType.LastIndexOf(StringDecoder.qj(-98533046)) + 1)
                                        phoneType = phoneType.Replace("_"c, " "c).Trim()
                                        phoneType = StrConv(phoneType, VbStrConv.ProperCase)
                                    Catch ex As Exception
                                        phoneType = String.Empty
                                    End Try
                                End If
                                Try
                                    ' Per-number failures are swallowed so that one bad number
                                    ' does not stop the remaining numbers and contacts.
                                    AppUtilities.ImportContactNumber(phone.Value, contactName, phoneType, Me.FilterTextBox.Text, Me.DestinationCombo.Text, Me.GroupCombo.Text, modeValue, False, Me.IncludePhotosCheckBox.Checked, contactImage)
                                Catch ex As Exception
                                End Try
                            End If
                            ' Keeps the message loop running during long imports; the disabled
                            ' form still blocks user input.
                            Application.DoEvents()
                        Next
                    End If
                End If
            Next
            ' This exact text is later compared to decide whether the form closes.
            WorkingText = "Completed."
            messageStyle = MsgBoxStyle.Information
        Catch ex As Exception
            WorkingText = "Error occured."
            messageStyle = MsgBoxStyle.Critical
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " : " & ex.Message, True, False)
        Finally
            ' Runs on every path, including the early Returns, so the loopback port is released.
            If listener IsNot Nothing Then listener.Close()
        End Try
        AppUtilities.WriteLog(StringDecoder.qj(-98504956), False, False)
        AppUtilities.WriteLog(WorkingText, True, False)
        ' Only hidden when this sign-in started from a not-signed-in state, mirroring the setup
        ' calls made before the first contact.
        If Not isSignedIn Then
            'hide the log window 
            CallByName(AppUtilities.AutomationFactory.hwg, StringDecoder.qj(-98544492), CallType.Method)
        End If

        'cleanup
        AppUtilities.IsUpdating = previousSyncFlag
        MsgBox(WorkingText, messageStyle, "Done")

        ' Keeps a modal form open after the message box; it is then closed explicitly only when
        ' the import completed.
        Me.DialogResult = Windows.Forms.DialogResult.None
        Me.BringToFront()
        Me.Enabled = True
        System.Windows.Forms.Cursor.Current = Cursors.Default

        If WorkingText = "Completed." Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Shows the notices while AppUtilities.BackupLogFile runs. On success Run stays disabled and
    ''' the outcome label appears; on failure Run is enabled again for a retry.
    ''' </summary>
    Private Sub RunButton_Click(sender As Object, e As EventArgs) Handles RunButton.Click
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Me.ProgressNoticeLabel.Visible = True
        Me.ProgressWarningLabel.Visible = True
        Me.RunButton.Enabled = False
        Me.Refresh()
        If AppUtilities.BackupLogFile() Then
            Me.ProgressOutcomeLabel.Visible = True
        Else
            Me.RunButton.Enabled = True
        End If
        Me.ProgressNoticeLabel.Visible = False
        Me.ProgressWarningLabel.Visible = False
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Proposes combo values from record counts. Example: counts (5, 2, 2, 0) give "Change" for
    ''' both combos, which the first-count rule then turns into "Ignore". Counts (0, 3, 1, 2) give
    ''' Group the text for a larger second count and Destination "Code".
    ''' </summary>
    Private Sub ApplyFilterButton_Click(sender As Object, e As EventArgs) Handles ApplyFilterButton.Click
        If GettingOptions Then Exit Sub
        ' With the ten-digit format both combos are set to "Always" and the counts are not
        ' consulted.
        If AppUtilities.UseTenDigitFormat Then
            Me.GroupCombo.Text = "Always"
            Me.DestinationCombo.Text = Me.GroupCombo.Text
            Exit Sub
        End If
        Dim firstCount As Integer = 0
        Dim secondCount As Integer = 0
        Dim thirdCount As Integer = 0
        Dim fourthCount As Integer = 0
        RecordStore.CountRecordKinds(firstCount, secondCount, thirdCount, fourthCount)
        Dim secondIsLarger As Boolean = secondCount > thirdCount
        If secondCount = thirdCount Then
            Me.GroupCombo.Text = "Change"
        ElseIf secondIsLarger Then
            Me.GroupCombo.Text = StringDecoder.qj(-98556082)
        Else
            Me.GroupCombo.Text = "For Unrecognized Numbers"
        End If
        If fourthCount > 0 Then
            Me.DestinationCombo.Text = "Code"
        Else
            Me.DestinationCombo.Text = Me.GroupCombo.Text
        End If
        ' A first count larger than both the second and the third overrides everything chosen
        ' above.
        If firstCount > thirdCount AndAlso firstCount > secondCount Then
            Me.GroupCombo.Text = "Ignore"
            Me.DestinationCombo.Text = "Ignore"
        End If
    End Sub

    ''' <summary>
    ''' Ignored during Load so that restored values are not rewritten by UpdateAreaCodeVisibility.
    ''' </summary>
    Private Sub DestinationCombo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles DestinationCombo.SelectedIndexChanged
        If GettingOptions Then Exit Sub
        UpdateAreaCodeVisibility()
    End Sub

    ''' <summary>
    ''' Inverse of the mapping in Load; ModeTwoRadio or no checked radio yields "p4".
    ''' </summary>
    Private Function returnImportTarget() As String
        Dim returnString As String = String.Empty
        If ModeNoneRadio.Checked Then
            returnString = "cc"
        ElseIf ModeOneRadio.Checked Then
            returnString = "sk"
        Else
            returnString = "p4"
        End If

        Return returnString

    End Function

    ''' <summary>
    ''' Reuses the shared SearchDialog or creates one if missing or disposed. After the modal dialog
    ''' it is disposed and cleared, so the next call builds a fresh one. A chosen folder is saved
    ''' under lastGoogleVoicePath.
    ''' </summary>
    Private Sub btnLookIn_Click(sender As Object, e As EventArgs)
        Try
            If AppUtilities.AutomationFactory.SearchDialogForm Is Nothing OrElse AppUtilities.AutomationFactory.SearchDialogForm.IsDisposed Then
                Dim a As New SearchDialog
                AppUtilities.AutomationFactory.SearchDialogForm = a
            End If
            AppUtilities.ChosenFolder = String.Empty
            AppUtilities.AutomationFactory.SearchDialogForm.ShowDialog()
            AppUtilities.AutomationFactory.SearchDialogForm.Dispose()
            AppUtilities.AutomationFactory.SearchDialogForm = Nothing
            If AppUtilities.FolderChosen Then
                PridaRix.modUserPreferences.SetPreference("lastGoogleVoicePath", AppUtilities.ChosenFolder, True)
                PridaRix.modUserPreferences.SavePreferences(String.Empty)
            End If
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " : " & ex.Message, True, False)
        End Try
        ' Cleared on every exit, including after an exception, so a stale folder does not carry
        ' into later use.
        AppUtilities.ChosenFolder = String.Empty
    End Sub

    ''' <summary>
    ''' Reads the folder saved by btnLookIn_Click, with empty text as the default, and passes it
    ''' with False to TextTransformer.djy.
    ''' </summary>
    Private Function getFaceBookModePref() As String
        Return ge.TextTransformer.djy(CStr(PridaRix.modUserPreferences.GetPreference("lastGoogleVoicePath", String.Empty)), False)
    End Function

    ''' <summary>
    ''' Next is disabled on the last tab by the tab-change handler, so the buttons keep the index
    ''' within range.
    ''' </summary>
    Private Sub NextButton_Click(sender As Object, e As EventArgs) Handles NextButton.Click
        With Me.MainTabControl
            .SelectedIndex = .SelectedIndex + 1
        End With
    End Sub

    ''' <summary>
    ''' Back is disabled on the first tab and Next on the last. Every tab change also re-runs the
    ''' import validation.
    ''' </summary>
    Private Sub MainTabControl_SelectedIndexChanged(sender As Object, e As EventArgs) Handles MainTabControl.SelectedIndexChanged
        Try
            If Me.MainTabControl.SelectedIndex = 0 Then
                Me.BackButton.Enabled = False
                Me.NextButton.Enabled = True
            ElseIf Me.MainTabControl.SelectedIndex = Me.MainTabControl.TabCount - 1 Then
                Me.NextButton.Enabled = False
                Me.BackButton.Enabled = True
            Else
                Me.NextButton.Enabled = True
                Me.BackButton.Enabled = True
            End If
            checkIfreadyForImport()      'determine if the sign-in button should be enabled or disabled.
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " : " & ex.Message, True, False)
        End Try

    End Sub

    ''' <summary>
    ''' The fixed choices listed here are copied into DestinationCombo, so both combos hold the same
    ''' fixed choice.
    ''' </summary>
    Private Sub GroupCombo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles GroupCombo.SelectedIndexChanged
        If GettingOptions Then Exit Sub
        Select Case Me.GroupCombo.Text
            Case "Ignore", "Never Add", "Always Add", "Never", "Always"
                Me.DestinationCombo.Text = Me.GroupCombo.Text
        End Select
    End Sub

    ''' <summary>
    ''' The filter box is shown only for "Code" and "For Unrecognized Numbers". Any other
    ''' destination is copied back into GroupCombo.
    ''' </summary>
    Private Sub UpdateAreaCodeVisibility()
        If Me.DestinationCombo.Text = "Code" Or Me.DestinationCombo.Text = "For Unrecognized Numbers" Then
            Me.FilterLabel.Visible = True
            Me.FilterTextBox.Visible = True
        Else
            Me.GroupCombo.Text = Me.DestinationCombo.Text
            Me.FilterLabel.Visible = False
            Me.FilterTextBox.Visible = False
        End If
        ' If GroupCombo holds one of the fixed choices, it is forced to match the destination.
        Select Case Me.GroupCombo.Text
            Case "Ignore", "Never Add", "Always Add", "Never", "Always"
                Me.GroupCombo.Text = Me.DestinationCombo.Text
        End Select

    End Sub

    ''' <summary>
    ''' Each of the three validation labels marks a blocking condition, and sign-in is enabled only
    ''' when none is visible. Skipped while options are still being loaded.
    ''' </summary>
    Private Sub checkIfreadyForImport()
        If GettingOptions Then Exit Sub
        Try
            If Not Me.GroupCombo.Text = "Change" Then
                Me.ValidationLabelThree.Visible = False
            Else
                Me.ValidationLabelThree.Visible = True
            End If

            If Not Me.DestinationCombo.Text = "Change" Then
                Me.ValidationLabelTwo.Visible = False
            Else
                Me.ValidationLabelTwo.Visible = True
            End If

            ' These two destinations need a value of exactly three characters, ignoring
            ' surrounding spaces, in the filter box.
            If Me.DestinationCombo.Text = "Code" Or Me.DestinationCombo.Text = "For Unrecognized Numbers" Then
                If Me.FilterTextBox.Text.Trim.Length = 3 Then
                    Me.ValidationLabelOne.Visible = False
                Else
                    Me.ValidationLabelOne.Visible = True
                End If
            Else
                Me.ValidationLabelOne.Visible = False
            End If

            If Me.ValidationLabelThree.Visible OrElse Me.ValidationLabelTwo.Visible OrElse Me.ValidationLabelOne.Visible Then
                'Cannot import 
                Me.SignInButton.Enabled = False
                Me.ValidationSummaryLabel.Visible = True
                Me.ProgressMessageLabel.Visible = False
            Else
                'can import
                Me.SignInButton.Enabled = True
                Me.ValidationSummaryLabel.Visible = False
                Me.ProgressMessageLabel.Visible = True
            End If
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " : " & ex.Message, True, False)
        End Try
    End Sub

    ''' <summary>
    ''' Downloads the whole response into memory and returns a MemoryStream, so the caller disposes
    ''' only an in-memory stream and Bitmap never reads from the network.
    ''' </summary>
    Private Shared Function GetStreamFromURL(url As String) As System.IO.Stream
        Dim imageData As Byte() = Nothing

        Using wc As New System.Net.WebClient()
            imageData = wc.DownloadData(url)
        End Using

        Return New System.IO.MemoryStream(imageData)
    End Function

    ''' <summary>
    ''' Binding to port 0 makes the operating system assign a free port; the listener is stopped
    ''' before returning, so the port is only known to be free, not held.
    ''' </summary>
    Public Shared Function GetFreeLoopbackPort() As Integer
        Dim listener As Object = New System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, 0)
        listener.Start()
        Dim availablePort As Object = CType(listener.LocalEndpoint, System.Net.IPEndPoint).Port
        listener.Stop()
        Return CInt(availablePort)
    End Function

    ''' <summary>
    ''' Posts the authorization code with the verifier and logs the response. A WebException here is
    ''' only logged, and GetContacts runs either way.
    ''' </summary>
    Private Async Function ExchangeToken(code As String, verifier As String, redirectUri As String) As Task
        AppendLog(StringDecoder.qj(-98542766))
        Dim tokenRequestUri As String = StringDecoder.qj(-98542722)
        ' The redirect URI must match the one in the browser request, so it is escaped the same
        ' way; the verifier is what the earlier challenge was computed from.
        Dim tokenRequestBody As String = String.Format(StringDecoder.qj(-98542833), code, Uri.EscapeDataString(redirectUri), "YOUR_GOOGLE_CLIENT_ID", verifier, "YOUR_GOOGLE_CLIENT_SECRET")
        AppendLog(tokenRequestBody)
        Dim tokenRequest As System.Net.HttpWebRequest = CType(System.Net.WebRequest.Create(tokenRequestUri), System.Net.HttpWebRequest)
        tokenRequest.Method = StringDecoder.qj(-98542683)
        tokenRequest.ContentType = StringDecoder.qj(-98542680)
        tokenRequest.Accept = StringDecoder.qj(-98542992)
        ' ContentLength must equal the written byte count, so the length is taken from the encoded
        ' bytes.
        Dim byteVersion As Byte() = System.Text.Encoding.ASCII.GetBytes(tokenRequestBody)
        tokenRequest.ContentLength = byteVersion.Length
        Dim requestStream As System.IO.Stream = tokenRequest.GetRequestStream()
        Await requestStream.WriteAsync(byteVersion, 0, byteVersion.Length)
        requestStream.Close()
        Try
            Dim tokenResponse As System.Net.WebResponse = Await tokenRequest.GetResponseAsync()
            Using reader As New System.IO.StreamReader(tokenResponse.GetResponseStream())
                Dim responseText As String = Await reader.ReadToEndAsync()
                AppendLog(responseText)
            End Using
        Catch ex As System.Net.WebException
            AppUtilities.WriteLog(ex.ToString(), True, False)
        End Try
        Try
            Await GetContacts()
        Catch ex As Exception
            AppUtilities.WriteLog(ex.ToString(), True, False)
        End Try
    End Function

    ''' <summary>
    ''' Contains no Await, so it runs to completion on the caller's thread before its task is
    ''' returned. Errors, including Nothing from FetchContacts, are only logged.
    ''' </summary>
    Private Async Function GetContacts() As Task
        Try
            AppendLog("Getting Accounts...")
            allContacts = FetchContacts()

            AppUtilities.WriteLog("Accounts found: " & CStr(allContacts.Count), True, False)
            AppendLog("Accounts found: " & CStr(allContacts.Count))

            Dim count As Integer = 0
            Dim textfound As String = String.Empty
            ' Every name of every named contact gets its own numbered line, such as "1", a tab and
            ' " Ann", so a contact with two names adds two lines.
            For Each contact In (From ps In allContacts Where Not ps.Names Is Nothing)
                For Each nombre In contact.Names
                    count += 1
                    textfound = textfound & count.ToString & ControlChars.Tab & " " & nombre.DisplayName & vbNewLine
                Next
            Next
            AppendLog(textfound)
        Catch ex As Exception
            AppUtilities.WriteLog(ex.ToString, True, False)
        End Try
    End Function

    ''' <summary>
    ''' Authorizes through GoogleWebAuthorizationBroker, blocking on Result, with read-only contacts
    ''' and profile scopes stored under the key "user". It then pages through the user's
    ''' connections, up to 2000 per request, sorted by first name.
    ''' </summary>
    Public Function FetchContacts() As IList(Of Person)
        Dim contacts As IList(Of Person) = Nothing
        Try
            Dim scopes As IEnumerable(Of String) = New String() {PeopleServiceService.Scope.ContactsReadonly, PeopleServiceService.Scope.UserinfoProfile}

            Dim credential As UserCredential = GoogleWebAuthorizationBroker.AuthorizeAsync(New ClientSecrets() With {.ClientId = "YOUR_GOOGLE_CLIENT_ID", .ClientSecret = "YOUR_GOOGLE_CLIENT_SECRET"}, scopes, "user", CancellationToken.None).Result

            Dim service As Object = New PeopleServiceService(New BaseClientService.Initializer() With {.HttpClientInitializer = credential, .ApplicationName = "PridaRix"})
            Dim peopleRequest As PeopleResource.ConnectionsResource.ListRequest = service.People.Connections.List("people/me")
            peopleRequest.PersonFields = "names, emailAddresses, phoneNumbers, occupations, organizations, photos, biographies"
            peopleRequest.SortOrder = PeopleResource.ConnectionsResource.ListRequest.SortOrderEnum.FIRSTNAMEASCENDING
            peopleRequest.PageSize = 2000

            ' The marker value lets the first pass replace contacts while later pages are
            ' appended. The loop ends when the response has no NextPageToken.
            Dim pageToken As String = StringDecoder.qj(-98555135)
            Do While pageToken IsNot Nothing
                Dim c As ListConnectionsResponse = peopleRequest.Execute()
                If pageToken = StringDecoder.qj(-98555135) Then
                    contacts = If(c.Connections, New List(Of Person)())
                Else
                    ' Builds a new list each page so earlier pages are kept; a page without
                    ' Connections adds nothing.
                    contacts = New List(Of Person)(contacts.Concat(If(c.Connections, New List(Of Person)())))
                End If
                pageToken = c.NextPageToken
                peopleRequest.PageToken = c.NextPageToken
            Loop
            Return contacts
        Catch ex As Exception
            AppendLog(ex.ToString())
            ' The error is shown to the user and Nothing is returned, which callers then hit when
            ' they read allContacts.Count.
            MsgBox("There was an error with the request." & vbNewLine & vbNewLine & ex.ToString())
            Return Nothing
        End Try
    End Function

    Public Sub AppendLog(ByVal s As String)
    End Sub

    ''' <summary>
    ''' Fills length bytes from the cryptographic generator and encodes them; 32 bytes give 44
    ''' Base64 characters before ToBase64Url's replacements.
    ''' </summary>
    Public Shared Function GenerateRandomToken(length As UInteger) As String
        Dim rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
        Dim bytes As Object = New Byte(length - 1) {}
        rng.GetBytes(CType(bytes, Byte()))
        Return ToBase64Url(CType(bytes, Byte()))
    End Function

    ''' <summary>
    ''' The input is encoded as ASCII before hashing; the result is always 32 bytes.
    ''' </summary>
    Public Shared Function ComputeSha256(inputString As String) As Byte()
        Dim bytes As Object = System.Text.Encoding.ASCII.GetBytes(inputString)
        Dim sha256 As New System.Security.Cryptography.SHA256Managed()
        Return sha256.ComputeHash(bytes)
    End Function

    ''' <summary>
    ''' Applies three replacements to the standard Base64 text, the last one removing its match
    ''' entirely, so the result can be placed in URLs and form bodies.
    ''' </summary>
    Public Shared Function ToBase64Url(buffer As Byte()) As String
        Dim base64 As Object = Convert.ToBase64String(buffer)
        Return CStr(base64.Replace(StringDecoder.qj(-98520977), StringDecoder.qj(-98502160)).Replace(StringDecoder.qj(-98554892), StringDecoder.qj(-98554884)).Replace(StringDecoder.qj(-98554908), String.Empty))
    End Function

End Class

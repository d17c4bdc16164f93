''' <summary>
''' The members of AppUtilities that its pieces and the other versions' classes use and no file
''' holds, each in the plainest form its uses need.
''' </summary>
Partial Module AppUtilities

    Friend Enum Language
        Standard
        Alternate
        Not_Connected
        Connected
        Lines
        Extensions
        Guest
        [ReadOnly]
    End Enum

    Friend Enum ReportSection
        Idle
        Primary
        Secondary
        Tertiary
        Fallback
        Normal
        Unknown
        Blocked
        [Private]
        Outbound
        Takeover
        Consult
        Complete
        All
        Condensed
        UserSelected
        Custom
        Kiosk
    End Enum

    Friend Enum CornerMode
        Disabled
    End Enum

    Friend Enum FileImportOptions
        Pcm
    End Enum

    Friend Structure ItemState
        Friend Number As String
        Friend CallTime As Date
    End Structure

    ''' <summary>One column's choice in the report (OptionSet).</summary>
    Friend Structure ColumnOption
        Friend hwr, hws, hwt As Boolean
    End Structure

    Friend NotInheritable Class OptionSet
        Friend hus, huu, huv, huw, hux, huy, huz, hvl, hut, hva, hvc, hvk, hvi, hvd, hvf, hvg, hve, hvb, hvh As ColumnOption
    End Class

    Friend Enum SettingKey
        LaunchProgram
    End Enum

    Friend Structure UploadRequest
        Friend Target, Sender As String
        Friend StartTime, EndTime As Date
        Friend IsCancelled, IsFailed, IsEnabled, IsQueued, IsSent, IsDeleted As Boolean
    End Structure

    Friend lastResult, WebsiteAddress As String
    Friend DisableCallHotkey, EnableHotkey, ToggleEnableHotkey, ReverseMatchHotkey, ToggleAnswerHotkey, ToggleManualDialHotkey As String
    Friend CallHandlingDisabled, BlockingDisabled, ManualDialEnabled, AlertPending, AnswerPending As Boolean
    Friend UseSecondaryPort, ght As Boolean

    ''' <summary>The preferences file: the one the program keeps as gPreferencesPathandFileName.</summary>
    Friend Property gs_upreferences As String
        Get
            Return gPreferencesPathandFileName
        End Get
        Set(ByVal value As String)
            gPreferencesPathandFileName = value
        End Set
    End Property

    Friend Sub GetCurrentTimestamp(ByRef startTime As Date, ByRef endTime As Date)
        startTime = Today
        endTime = Now
    End Sub

    Friend Function FormatPhoneNumber2(ByVal number As String) As String
        Return FormatCallerIDNumber(number)
    End Function

    Friend Function GetBooleanSetting(ByVal key As SettingKey) As Boolean
        Return CBool(GetPreference(key.ToString(), False))
    End Function

    Friend Sub ShowNotice(ByVal title As String, ByVal text As String, ByVal code As Integer)
        WriteLog(title & ": " & text & " (" & code & ")", True, False)
        MsgBox(text, MsgBoxStyle.Information, title)
    End Sub

    Friend Function GetChannelIndex(ByVal deviceName As String) As Integer
        Return ChannelIndex
    End Function

    Friend Sub ApplyDeviceName(ByVal deviceName As String)
        WriteLog("Device: " & deviceName, False, False)
    End Sub

    Friend Sub ActivateWindow(ByVal handle As Long, ByVal restore As Boolean)
        If restore AndAlso NativeMethods.IsIconic(New IntPtr(handle)) Then NativeMethods.ShowWindow(New IntPtr(handle), 9)
        NativeMethods.SetForegroundWindow(New IntPtr(handle))
    End Sub

    Friend Sub DetectPrimaryScreen()
        Screens = Screen.AllScreens
    End Sub

    Friend Function GetFolderPath(ByVal path As String) As String
        Return IO.Path.GetDirectoryName(path)
    End Function

    Friend Function ReadFileBytes(ByVal path As String) As Byte()
        Return IO.File.ReadAllBytes(path)
    End Function

    Friend Sub WriteFileBytes(ByVal path As String, ByVal data As Byte())
        IO.File.WriteAllBytes(path, data)
    End Sub

    Friend Function BitmapsEqual(ByVal first As Bitmap, ByVal second As Bitmap) As Boolean
        If first Is Nothing OrElse second Is Nothing Then Return first Is second
        If first.Size <> second.Size Then Return False
        For x = 0 To first.Width - 1
            For y = 0 To first.Height - 1
                If first.GetPixel(x, y) <> second.GetPixel(x, y) Then Return False
            Next
        Next
        Return True
    End Function

    ''' <summary>Reads a hot key written as "Control+Alt+F5" into its key and modifiers.</summary>
    Friend Function TryGetHotkey(ByVal text As String, ByRef key As Integer, ByRef modifier As HotKeyBinding.HotKeyAction) As Boolean
        key = 0
        modifier = HotKeyBinding.HotKeyAction.None
        If String.IsNullOrEmpty(text) Then Return False
        For Each part In text.Split("+"c)
            Dim parsed As Keys
            Select Case part.Trim().ToUpper()
                Case "ALT" : modifier = modifier Or HotKeyBinding.HotKeyAction.Alt
                Case "CTRL", "CONTROL" : modifier = modifier Or HotKeyBinding.HotKeyAction.Control
                Case "SHIFT" : modifier = modifier Or HotKeyBinding.HotKeyAction.Shift
                Case "WIN" : modifier = modifier Or HotKeyBinding.HotKeyAction.Win
                Case Else
                    If Not [Enum].TryParse(part.Trim(), True, parsed) Then Return False
                    key = parsed
            End Select
        Next
        Return key <> 0
    End Function

    Friend Function Get_New_Email_Client() As Chilkat.MailMan
        Return New Chilkat.MailMan With {.SmtpHost = gEmailSMTP}
    End Function

    Friend Sub System_File_Log_Append(ByVal title As String, ByVal text As String, ByVal code As Integer)
        WriteLogFile(title & " " & text & " (" & code & ")", False)
    End Sub

    Friend Sub RunThirdCommand()
        WriteLog("Call handling " & If(CallHandlingDisabled, "disabled", "enabled"), True, False)
    End Sub

    Friend Sub ApplyPendingActions(ByVal first As Boolean, ByVal second As Boolean, ByVal third As Boolean, ByVal fourth As Boolean)
        ClientSession.Refresh()
    End Sub

    Friend Function LookupConsumerName(ByVal number As String) As String
        Return RecordStore.FetchRecord(number).Name
    End Function

    Friend Sub LoadPackageFile(ByVal data As Byte())
        IO.File.WriteAllBytes(AppFolder & "greeting.wav", data)
    End Sub

    Friend Sub LoadProfile(ByVal code As String)
        CurrentImage = RecordStore.FetchRecord(code).Picture
    End Sub

    Friend Sub StoreProfileImage(ByVal code As String)
        Dim record = RecordStore.FetchRecord(code)
        record.Picture = CurrentImage
    End Sub

    Friend Sub CloseDatabase()
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub

    Private Sub CreateSchema()
    End Sub

    Private Sub MigrateSchema()
    End Sub

    Private Sub RepairSchema()
    End Sub

    Private Sub ProcessCallThread()
        IsBusy = False
    End Sub

    Private Sub LoadImagesWorker()
        IsBusy = False
    End Sub

    Friend Structure ChannelRecord
        Friend Code, Name, Category, Phone, FormattedPhone, Email, Email2, Title, Note, Notes, FlagText, Reminder, Details, Detail As String
        Friend FirstName, MiddleName, LastName, Company, Comment As String
        Friend Picture, Photo2 As Image
        Friend Flagged, DoNotCall, IsActive, IsFavorite As Boolean
    End Structure

    ''' <summary>The holder of the other versions' windows and controls.</summary>
    Friend NotInheritable Class AutomationFactory
        Friend Shared hvs, hvt, hvu, hvw, SearchDialogForm, hwa, hwb, hwc, hwe, ConversionForm As Form, MainForm As Object
        Friend Shared hvr, hvx, hwf, hwg, hwh, hwi, hwj, hwk, hwl As Object
        Friend Shared StatusForm, ProgressForm, LogViewer, BillingForm, FrequencyForm, DescriptionForm, Instance As Object
        Friend Shared Telephony, TelephonyControl As Object
    End Class

End Module

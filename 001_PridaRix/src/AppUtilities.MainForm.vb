''' <summary>
''' The members of AppUtilities that MainForm uses, each in the plainest form its uses need.
''' </summary>
Partial Module AppUtilities

    Friend AutoCheckEnabled, BillOnSave, ColorPending, ComboItemsChanged, CompactButtonsMode, CopyEnabled, FirstFilterEnabled, FirstOption, FontSelected, gnf, gwx, IsBackupDue As Boolean
    Friend IsBillingExempt, IsBillingLocked, IsBillingOn, IsCallLoaded, NoticePending, NoticeShown, NoticeSuppressed, OptionDisabled, OptionEnabled, OptionPanelsEnabled, OptionPanelsInitialized, PausedServerChecking As Boolean
    Friend PendingNoticeActive, PriorityRunRequested, RememberLogin, ResetEnabled, RestorePending, SecondFilterEnabled, SecondOption, SummaryPartOne, SummaryPartTwo, SummaryPartThree, ThirdFilterEnabled, TrayLocked As Boolean
    Friend AvailableServers, CompleteListOfValidServers, ContentFilter, ContentText, CurrentContentName, DialogContext, ExcludeText, goj, gps, SelectedDeviceName, hgm, ImageFolder As String
    Friend LastAudioFolder, LastLoginName, LoginName, LoginPassword, OptionPanelsCaption, PrintJobName, RecordingKeyName, SampleName, SecondaryText, TertiaryText, ListStates, LandlinePrefixes As String
    Friend ResultCode As String
    Friend ContentCount, CurrentCallIndex, CurrentContentId, DisplayColumnCount, FirstTrackValue, SecondTrackValue, haz, hca, SummaryLevel As Integer
    Friend WinsLogLimit As Long
    Friend SavedBackColor As Color
    Friend KeyData As Byte() = {}
    Friend ContentIds As Integer() = {}
    Friend FirstSlotValues As String() = {}
    Friend SecondSlotValues As String() = {}
    Friend ContentNames(0, 2) As String
    Friend Setting1, Setting2, Setting3, Setting4, Setting5, Setting6, Setting7, Setting8, Setting9, Setting10, Setting11, Setting12, Setting13, Setting14, Setting15, Setting16 As Object
    Friend Setting17, Setting18, Setting19, Setting20, Setting21, Setting22, Setting23, Setting24, Setting25, Setting26, Setting27, Setting28, Setting29, Setting30, Setting31, Setting32 As Object
    Friend Setting33, Setting34, Setting35, Setting36, Setting37, Setting38, Setting39, Setting40, Setting41, Setting42, Setting43, Setting44, Setting45, Setting46, Setting47, Setting48 As Object
    Friend Setting49, Setting50, Setting51, Setting52, Setting53, Setting54, Setting55, Setting56, Setting57, Setting58, Setting59, Setting60, Setting61, Setting62, Setting63, Setting64 As Object
    Friend Setting65, Setting66, Setting67, Setting68, Setting69, Setting70, Setting71, Setting72, Setting73, Setting74, Setting75, Setting76, Setting77, Setting78, Setting79, Setting80 As Object
    Friend Setting81, Setting82, Setting83, Setting84, Setting85, Setting86, Setting87, Setting88, Setting89, Setting90, Setting91, Setting92, Setting93, Setting94, Setting95, Setting96 As Object
    Friend Setting97, Setting98, Setting99, Setting100, Setting101, Setting102, Setting103, Setting104, Setting105, Setting106, Setting107, Setting108, Setting109, Setting110, Setting111, Setting112 As Object
    Friend Setting113, Setting114, Setting115, Setting116, Setting117, Setting118, Setting119, Setting120, Setting121, Setting122, Setting123, Setting124, Setting125, Setting126, Setting127, Setting128 As Object
    Friend Setting129, Setting130, Setting131, Setting132, Setting133, Setting134, Setting135, Setting136, Setting137, Setting138, Setting139, Setting140, Setting141, Setting142, Setting143, Setting144 As Object
    Friend Setting145, Setting146, Setting147, Setting148, Setting149, Setting150, Setting151, Setting152, Setting153, Setting154, Setting155, Setting156, Setting157, Setting158, Setting159, Setting160 As Object
    Friend Setting161, Setting162, Setting163, Setting164, Setting165, Setting166, Setting167, Setting168, Setting169, Setting170, Setting171, Setting172, Setting173, Setting174, Setting175, Setting176 As Object
    Friend Setting177, Setting178, Setting179, Setting180, Setting181, Setting182, Setting183, Setting184, Setting185, Setting186, Setting187, Setting188, Setting189, Setting190, Setting191, Setting192 As Object
    Friend Setting193, Setting194, Setting195, Setting196, Setting197, Setting198, Setting199, Setting200, Setting201, Setting202, Setting203, Setting204, Setting205, Setting206, Setting207, Setting208 As Object
    Friend Setting209, Setting210, Setting211, Setting212, Setting213, Setting214, Setting215, Setting216, Setting217, Setting218, Setting219, Setting220, Setting221, Setting222, Setting223 As Object


    ''' <summary>
    ''' The session the other versions' windows refresh. Partial: each window's piece adds the
    ''' calls it makes. Refresh and RefreshView, which AppUtilities calls unqualified, hand on to
    ''' the ClientSession module.
    ''' </summary>
    Partial Friend NotInheritable Class ClientSession
        Friend Shared Sub Refresh()
            Global.PridaRix.ClientSession.Refresh()
        End Sub
        Friend Shared Sub RefreshView()
            Global.PridaRix.ClientSession.RefreshView()
        End Sub
        Friend Shared Sub RefreshSession()
            Refresh()
        End Sub
    End Class

    Partial Friend NotInheritable Class AutomationFactory
        Friend Shared SplashScreen As Form
        Friend Shared LoginFormInstance As LoginForm
        Friend Shared OptionsDialogInstance As OptionsDialog2
        Friend Shared CallRecords, MainHost, hvq, Player, PrintEngine As Object
    End Class

    ''' <summary>The priority class of the program's process, as SetProcessPriority sets it.</summary>
    Friend ReadOnly Property PriorityClass As ProcessPriorityClass
        Get
            Return Process.GetCurrentProcess().PriorityClass
        End Get
    End Property

    ''' <summary>Makes the window with this handle top-most, or takes it off the top.</summary>
    Friend Sub SetTopMost(ByVal handle As Long, ByVal topMost As Boolean)
        Dim window As Form = TryCast(Control.FromHandle(New IntPtr(handle)), Form)
        If window IsNot Nothing Then window.TopMost = topMost
    End Sub

    Friend Sub LogEventMessage(ByVal title As String, ByVal text As String)
        WriteLog(title & " " & text.Replace(Chr(255), " "), True, False)
    End Sub

    ''' <summary>E-mails the message to the program's sender address; False when sending fails.</summary>
    Friend Function SendTestMessage(ByVal message As String, ByVal quiet As Boolean) As Boolean
        Dim mail As New Chilkat.Email With {.Subject = Application.ProductName, .Body = message, .From = DefaultSender}
        mail.AddTo(DefaultSender, DefaultSender)
        Dim sender As Chilkat.MailMan = Get_New_Email_Client()
        If sender.SendEmail(mail) Then Return True
        If Not quiet Then WriteLog(sender.LastErrorText, True, False)
        Return False
    End Function

    ''' <summary>Asks where the export goes (ExportFileName); True when the dialog is cancelled.</summary>
    Friend Function IsExportCancelled() As Boolean
        Using dialog As New SaveFileDialog With {.FileName = IO.Path.GetFileName(LogFilePath)}
            If dialog.ShowDialog() <> DialogResult.OK Then Return True
            ExportFileName = dialog.FileName
        End Using
        Return False
    End Function

    ''' <summary>Copies the call log to the export path (the log itself stays as it is).</summary>
    Friend Sub SaveExport()
        If Not String.IsNullOrEmpty(ExportFileName) Then IO.File.Copy(LogFilePath, ExportFileName, True)
    End Sub

    Friend Sub EmailExport()
        If Not String.IsNullOrEmpty(ExportFileName) Then SendTestMessage(IO.File.ReadAllText(ExportFileName), False)
    End Sub

    ''' <summary>Selects the content whose query is given: the query is kept as the content text.</summary>
    Friend Sub SelectContent(ByVal query As String)
        ContentText = query & ContentFilter
    End Sub

    Friend Sub ReloadCallDetail(ByVal index As Integer)
        CurrentCallIndex = index
    End Sub

    Friend Sub SaveCallDetail()
        SetPreference(CurrentContentName & CurrentCallIndex, ContentText, True)
    End Sub

    Friend Sub LoadContentColumns()
        ContentText = CStr(GetPreference(CurrentContentName & CurrentCallIndex, ContentText))
    End Sub

    Friend Sub DetachCreatedHandler()
        IsCallLoaded = False
    End Sub

    Friend Sub hpg()
        IsCallLoaded = False
    End Sub

End Module

Option Strict Off
Option Explicit On
Partial Public Class FrmSlidingDisplay
#Region "Windows Form Designer generated code "
    Public Sub New()
        ' The first form built through DefInstance, or the form that is the entry point's type,
        ' becomes the default instance. Errors from the entry point lookup are ignored.
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                Try
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        InitializeComponent()
        ' This setting replaces the designer opacity of 0.75; for example, 8 gives 0.8.
        Opacity = gSliderTransparency * 0.1
    End Sub
    Private Shared m_vb6FormDefInstance As FrmSlidingDisplay
    Private Shared m_InitializingDefInstance As Boolean
    Public Shared Property DefInstance() As FrmSlidingDisplay
        Get
            ' A closed form is disposed, so the next access builds a fresh instance.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New FrmSlidingDisplay()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As FrmSlidingDisplay)
            m_vb6FormDefInstance = Value
        End Set
    End Property
    ' Define Windows API functions
    Public Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As IntPtr) As IntPtr
    Private Const HWND_TOPMOST As Integer = -1
    Private Const HWND_NOTOPMOST As Integer = -2
    Private Const SWP_NOMOVE As Integer = &H2
    Private Const SWP_NOSIZE As Integer = &H1
    ''' <summary>
    ''' The flags add up to 3 (no move, no size), so only the Z-order changes and the zero
    ''' coordinates are ignored.
    ''' </summary>
    Private Const TOPMOST_FLAGS As Integer = SWP_NOMOVE Or SWP_NOSIZE
    Private Declare Function SetWindowPos Lib "user32" (ByVal hwnd As IntPtr, ByVal hWndInsertAfter As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
    Private SliderStatus As String  ' used to determine if the slider is opened or closed
    ''' <summary>
    ''' This starts True so that the countdown closes the window only on the first tick that reaches
    ''' zero.
    ''' </summary>
    Private SlidingDisplayTimerRunning As Boolean = True
    Public CreateFileThread As New System.Threading.Thread(AddressOf CreateLastCallFile)
#End Region
#Region "Form Objects"
    Private WithEvents SystemTimer As System.Timers.Timer
    Private WithEvents RingTimer As System.Timers.Timer
#End Region
#Region "Form Code"
    Private Sub FrmSlidingDisplay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The shared flag stops a second instance from starting another countdown or opening
            ' the panel again.
            If frmMaster.gCallIsBeingReported Then
                '   for some reason more than one instance of this form is being opened
                DebugHandler("FrmSlidingDisplay_Load: found running timers on load")
            Else
                frmMaster.gCallIsBeingReported = True
                SystemTimer = New Timers.Timer()
                SystemTimer.SynchronizingObject = Me
                ' Each one-second tick takes one from gSliderWillStayOpenForThisManySeconds; with
                ' 10, the window closes on about the tenth tick.
                SystemTimer.Interval = 1000
                SystemTimer.AutoReset = True
                SystemTimer.Enabled = True
                SystemTimer.Start()
                SlideDisplayOpen()
            End If
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub
    Private Sub CloseOutSliderWindow()
        Try
            ' This is cleared before the timer is stopped. System.Timers.Timer can raise Elapsed
            ' on a pool thread while this runs, and the flag stops that tick from closing the
            ' window a second time.
            SlidingDisplayTimerRunning = False
            SystemTimer.Stop()
            SystemTimer.AutoReset = False
            SystemTimer.Enabled = False
            SystemTimer.Dispose()
            System.Windows.Forms.Application.DoEvents()         ' this is to respond to any pending system events
            frmMaster.gSliderWillStayOpenForThisManySeconds = 0
            ' The file is deleted before the three flags below are reset, because
            ' DeleteLastCallFile reads gReportFromAnotherSession and gIgnorThisCallEvent to decide
            ' whether to delete it. Resetting them first would change that decision.
            DeleteLastCallFile()
            SlideDisplayClosed()
            frmMaster.gCallIsBeingReported = False
            frmMaster.gReportFromAnotherSession = False
            frmMaster.gIgnorThisCallEvent = False
            Me.Close()
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        Finally
            ' Close is repeated here so the form still closes when an earlier step throws.
            Me.Close()
        End Try
    End Sub
    Private Sub SystemTimer_Elapsed(ByVal source As Object, ByVal e As Timers.ElapsedEventArgs) Handles SystemTimer.Elapsed
        Try
            frmMaster.gSliderWillStayOpenForThisManySeconds = frmMaster.gSliderWillStayOpenForThisManySeconds - 1
            ' The test is less than 1, so a counter that is already 0 or negative also closes the
            ' window.
            If frmMaster.gSliderWillStayOpenForThisManySeconds < 1 Then
                If SlidingDisplayTimerRunning Then
                    '   only the first time we reach this point when running
                    CloseOutSliderWindow()
                End If
            End If
            System.Threading.Thread.Sleep(500)
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub
    ' make screen sticky
    Public Sub MakeNormal(ByVal hwnd As Long)
        SetWindowPos(hwnd, HWND_NOTOPMOST, 0, 0, 0, 0, TOPMOST_FLAGS)
    End Sub
    Public Sub MakeTopMost(ByVal hwnd As Long)
        SetWindowPos(hwnd, HWND_TOPMOST, 0, 0, 0, 0, TOPMOST_FLAGS)
    End Sub
    Public Sub SlideDisplayOpen()
        Dim lngNotifyHWND As Long
        Try
            ' With no picture, or the empty placeholder, the designer's phone image is shown.
            If gPictureToDisplay Is Nothing Then
                gPictureToDisplay = PhonePicture.Image
            End If
            If gPictureToDisplay Is gEmptyPicture Then
                gPictureToDisplay = PhonePicture.Image
            End If
            Try
                PhonePicture.Image = gPictureToDisplay
            Catch ex As Exception
                ' If assigning the picture throws, the default picture is shown instead.
                PhonePicture.Image = gAbsoluteDefaultPicture
            End Try
            '
            '
            PhonePicture.SizeMode = PictureBoxSizeMode.CenterImage
            PhonePicture.BackColor = Panel1.BackColor
            ' gSliderStatus is shared by every instance. If it is already "Open", this returns
            ' before the file thread or animation starts, so repeat calls for the same call do
            ' nothing.
            If gSliderStatus = "Open" Then
                '   if the slider state is opend then nothing more to do
                Exit Sub
            Else
                gSliderStatus = "Open"
            End If

            '   start thread to create last call file
            '       this is because text to speech may block us from running this code until it is complete
            '       Thread (when it commences) creates a file in the database directory which is named as the most
            '       recent call detected.  this is read by outlook recent call screen pop, and campaginr if that is 
            '       running.
            If gDirectoryName <> gSplashMessage Then
                ' A Thread object can be started only once, so a new one is created for every
                ' call.
                CreateFileThread = Nothing
                GC.Collect()
                CreateFileThread = New System.Threading.Thread(AddressOf CreateLastCallFile)
                CreateFileThread.Start()
            End If


            ' The panel is shown only when the report slider is enabled or a splash is requested.
            ' gSplashNow is cleared so that a splash shows once.
            If gReportSlider Or gSplashNow Then



                gSplashNow = False
                ' if report slider is on then nothing more to do after this point

                DebugHandler("SlideDisplayOpen: open display screen.")

                Me.TopMost = True
                ' user32 is there on Windows only; elsewhere TopMost above does the same.
                If Environment.OSVersion.Platform = PlatformID.Win32NT Then
                lngNotifyHWND = Me.Handle.ToInt64()
                MakeTopMost(lngNotifyHWND)
                End If
                Me.BringToFront()
                SlidingDisplay.Text = gDirectoryName _
                                        & vbCrLf & gDirectoryNumber _
                                        & vbCrLf & gDateString & Chr(32) & gTimeString
                ' The open settings are saved so that SlideDisplayClosed reverses the same
                ' animation even if the slider settings change while the panel is open.
                gReportSliderFrom_UsedToOpen = gReportSliderFrom
                gReportSliderDirection_UsedToOpen = gReportSliderDirection
                SetStartingPosition()
                Me.Visible = True
                ' From position 5 appears at the centre. Otherwise direction 1 slides sideways and
                ' 2 slides up or down. Any other direction leaves the panel at its starting
                ' position.
                Select Case gReportSliderFrom
                    Case 5
                        AppearFromCentre("Open")
                    Case Else
                        Select Case gReportSliderDirection
                            Case 1
                                SlideSideways("Open")
                            Case 2
                                SlideUpandDown("Open")
                        End Select
                End Select
            Else
                ' The status is marked Opened even when nothing is shown, so that
                ' SlideDisplayClosed still runs its resets, including setting gSliderStatus back
                ' to "Closed".
                SliderStatus = "Opened"
            End If
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub
    Public Sub SlideDisplayClosed()
        Try
            ' SliderStatus belongs to this instance, while gSliderStatus is shared. Only the local
            ' value stops a second close.
            If SliderStatus = "Closed" Then
                '   if the slider state is already closed then nothing more to do
                Exit Sub
            End If
            Select Case gReportSliderFrom_UsedToOpen
                Case 5
                    '   appears from screen centre class
                    AppearFromCentre("Close")
                Case Else
                    Select Case gReportSliderDirection_UsedToOpen
                        Case 1
                            SlideSideways("Close")
                        Case 2
                            SlideUpandDown("Close")
                    End Select
            End Select
            gSliderStatus = "Closed"
            Me.Visible = False
            frmMaster.gSliderWillStayOpenForThisManySeconds = 0
            ' The picture is reset so the next call does not reuse this caller's picture.
            gPictureToDisplay = gDefaultPicture

            DebugHandler("SlideDisplayClosed: close display screen.")

        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub

    Private Sub SlidingDisplay_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SlidingDisplay.MouseDown
        ManualClose()
    End Sub

    Private Sub FrmSlidingDisplay_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        ManualClose()
    End Sub
    Private Sub Panel1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PhonePicture.Click, Panel1.Click
        ManualClose()
    End Sub
    Private Sub ManualClose()
        Try
            ' The form is disabled so that further clicks during closing cannot start another
            ' close.
            Me.Enabled = False
            DebugHandler("ManualClose: close display screen.")
            CloseOutSliderWindow()
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub
    Private Sub SetStartingPosition()
        '       determines where to set the form to start 'sliding' from when called
        Dim MarginDirection As String
        Dim SlidingDirection As String
        Dim ApplicableMarginDirection As String
        Dim ScreenHeight, ScreenWidth As Integer
        Dim DesktopArea As Rectangle
        Dim XCoord As Integer
        Dim YCoord As Integer
        Try
            ' Only the working area's width and height are used below.
            DesktopArea = System.Windows.Forms.Screen.GetWorkingArea(DesktopArea)
            ScreenHeight = DesktopArea.Height
            ScreenWidth = DesktopArea.Width
            Try
                ' A bad colour or font setting is logged and positioning continues with the
                ' current look.
                SlidingDisplay.ForeColor = gSliderFontColour
                SlidingDisplay.BackColor = gSliderBackgroundColour
                Me.BackColor = gSliderPanelColour
                SlidingDisplay.Font = gSliderFontStyle
            Catch ex As Exception
                DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
            End Try
            '
            '
            SetSlidingDirection(SlidingDirection, MarginDirection, ApplicableMarginDirection)
            SetDisplayLook(ApplicableMarginDirection, Me.Panel1, Me.SlidingDisplay, Me.PhonePicture)
            ' Panel1 has just been sized by SetDisplayLook, and the form takes its width.
            Me.Width = Panel1.Width
            '       this code dertimes the panels starting posistion before it splides into visibility
            '       start values are allways just off of the screen in the required direction
            Select Case SlidingDirection
                Case "Sideways"
                    Select Case ApplicableMarginDirection
                        Case "Left"
                            ' The form starts fully off the left edge. With width 400, X is -400,
                            ' and 400 one-pixel steps end at 0.
                            XCoord = -Me.Width
                        Case "Right"
                            ' With a screen width of 1920, X is 1921, and 400 steps to the left
                            ' end at 1521.
                            XCoord = ScreenWidth + 1
                    End Select
                Case "Up and Down"
                    Select Case ApplicableMarginDirection
                        Case "Left"
                            XCoord = 0
                        Case "Middle"
                            ' The division gives a Double that rounds to even when stored; 1366/2
                            ' - 399/2 = 483.5 becomes 484.
                            XCoord = ScreenWidth / 2 - Me.Width / 2
                        Case "Right"
                            XCoord = ScreenWidth - Me.Width
                    End Select
                Case "Centre"
                    XCoord = ScreenWidth / 2 - Me.Width / 2
            End Select

            Select Case SlidingDirection
                Case "Sideways"
                    Select Case MarginDirection
                        Case "Top"
                            YCoord = 0
                        Case "Middle"
                            YCoord = ScreenHeight / 2 - Me.Height / 2
                        Case "Bottom"
                            YCoord = ScreenHeight - Me.Height
                    End Select
                Case "Up and Down"
                    Select Case MarginDirection
                        Case "Top"
                            ' The form starts just above the top edge or at the bottom edge, and
                            ' moves by one pixel per step over its height.
                            YCoord = -Me.Height
                        Case "Bottom"
                            YCoord = ScreenHeight
                    End Select
                Case "Centre"
                    YCoord = ScreenHeight / 2 - Me.Height / 2
            End Select
            Me.Location = New Point(XCoord, YCoord)

        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub
    Private Sub SlideSideways(ByRef Direction As String)
        Dim FirstStep As Short
        Dim intCount As Short
        Try
            ' From positions 1, 4 and 7 the panel moves right; from the others it moves left.
            If gReportSliderFrom_UsedToOpen = 1 Or gReportSliderFrom_UsedToOpen = 4 Or gReportSliderFrom_UsedToOpen = 7 Then
                FirstStep = 1
            Else
                FirstStep = -1
            End If
            If Direction = "Close" Then
                If SliderStatus = "Closed" Then
                    Exit Sub
                End If
                ' Closing reverses the step so the panel leaves the way it came in.
                FirstStep = FirstStep * -1
                SliderStatus = "Closed"
            Else
                SliderStatus = "Opened"
            End If
            Me.Show()
            Me.BringToFront()
            For intCount = 1 To Me.Width
                ' If the form is hidden during the slide, the loop runs to the end without moving
                ' it.
                If Me.Visible = True Then
                    Me.Location = (New Point(Me.Location.X + FirstStep, Me.Location.Y))
                    Me.Refresh()
                End If
            Next
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub
    Private Sub SlideUpandDown(ByRef Direction As String)
        Dim FirstStep As Short
        Dim intCount As Short
        Try
            ' From positions 1, 2 and 3 the panel moves down; from the others it moves up.
            If gReportSliderFrom_UsedToOpen = 1 Or gReportSliderFrom_UsedToOpen = 2 Or gReportSliderFrom_UsedToOpen = 3 Then
                FirstStep = 1
            Else
                FirstStep = -1
            End If
            If Direction = "Close" Then
                If SliderStatus = "Closed" Then
                    Exit Sub
                End If
                FirstStep = FirstStep * -1
                SliderStatus = "Closed"
            Else
                SliderStatus = "Opened"
            End If
            Me.Show()
            Me.BringToFront()
            For intCount = 1 To DefInstance.Height
                If Me.Visible = True Then
                    Me.Location = (New Point(Me.Location.X, Me.Location.Y + FirstStep))
                    Me.Refresh()
                End If
            Next
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' This only records the status. The form is already shown in place at the centre, so there is
    ''' no movement.
    ''' </summary>
    Private Sub AppearFromCentre(ByRef Direction As String)
        Try
            If Direction = "Close" Then
                If SliderStatus = "Closed" Then
                    Exit Sub
                End If
                SliderStatus = "Closed"
            Else
                SliderStatus = "Opened"
            End If

        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub


    Private Sub CreateLastCallFile()
        '       this code runs seperately in a thread.  it is created when the display is opened and terminated as soon as 
        '           it is finished.   it was created as it was found that the text to speech finished task was blocking the 
        '           writing of the file - not because it was a problem in itself, but because when 'ignoring' processing
        '           of multiple call events for the same call, the call ignore code used the presence of file to control ignoring.
        '           when the file creation was thread by itself, the ignore flag is set quickly and so the process works faster.

        Dim strThisNumber, strThisName, strThisDate, strThisTime, strIsABlockedCall As String
        Dim strReportCallsEMails As String

        '       get ready to reset table and display to ring call information

        '   there are risks associated with a random caller 'stealng' this information as it is being passed via a plain text file

        strThisNumber = gDirectoryNumber
        strThisName = gDirectoryName
        strThisDate = gDateString
        strThisTime = gTimeString
        strIsABlockedCall = gBlockThisCall.ToString
        strReportCallsEMails = gReportCallsEMails.ToString
        Try
            '   this is called as a new thread and this is used as this code contains a pause to allow writing of the file 
            '   to be completed before the 'ignore' flag is reset, this reset allows reporting to restart once processing of
            '   all the evnets for the apparent 1 call are ingored.
            If frmMaster.gReportFromAnotherSession Then
                '   nothing more to do.  if report slider is go out reporting from the report file into the local directories
                '   then it exitis (and hence kills off this thread) as soont as it is finished.  typically it will shortly 
                '   report out to this instance of the program the last line of its report other file.
                Exit Sub
            Else
                '   this flag is used to ignore multiple events for this call if it is being ringing
                frmMaster.gIgnorThisCallEvent = True
                '   to remove conflict with the file used to detemin which call this is add the session process ID to the start of
                '   the information transfered into the temp file.
                '   
                Dim strFileName = gDatabasePathName & gTempLastCallFileName
                ' FileMode.Create truncates an existing file, so the file only ever holds the most
                ' recent call.
                Dim objFileStream As New System.IO.FileStream(strFileName, IO.FileMode.Create, IO.FileAccess.Write)
                Dim FileWriter As New System.IO.StreamWriter(objFileStream)
                ' The file has nine lines, each starting with a space: process ID, number, name,
                ' date, time, blocked flag, email address, report-via-email flag and
                ' report-calls-emails flag. The Write below adds one more space, so the first line
                ' starts with two spaces. Any reader must parse this exact layout.
                Dim objWrite = " " & gThisProcessID _
                                & vbCrLf & " " & strThisNumber _
                                & vbCrLf & " " & strThisName _
                                & vbCrLf & " " & strThisDate _
                                & vbCrLf & " " & strThisTime _
                                & vbCrLf & " " & strIsABlockedCall _
                                & vbCrLf & " " & gEmailTo _
                                & vbCrLf & " " & gReportCallViaEmail.ToString _
                                & vbCrLf & " " & strReportCallsEMails.ToString
                FileWriter.Flush()
                ' The stream is empty after Create, so seeking to the end still writes from offset
                ' 0.
                FileWriter.BaseStream.Seek(0, IO.SeekOrigin.End)
                ' write what ever you want to write here  
                FileWriter.Write(" " & objWrite)
                ' always call flush before closing object  
                FileWriter.Flush()
                ' close object  
                FileWriter.Close()

            End If
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
            ' If writing fails, the ignore flag is cleared here; otherwise later events would stay
            ' ignored.
            frmMaster.gIgnorThisCallEvent = False
        End Try
    End Sub

    Private Sub DeleteLastCallFile()
        Try
            ' deleteted file name so that outlook can pickup no new call is being reported'
            '   if the file that is using is still running stop it
            CreateFileThread = Nothing
        Catch ex As Exception
        End Try
        '   delete the way of telling other programs last call report
        If frmMaster.gReportFromAnotherSession Then
            '   if report slider is not go out reporting from the report file into the local directories
            '   then it exitis (and hence kills off this thread) as soont as it is finished.  more likely the the slider in
            '   local sessions is still bing used.  this also means that the file should not be deleted as it maybe is in 
            '   use by this process here, or another occurance of this process on the same server.
            Exit Sub
        Else
            Try
                ' While the ignore flag is set, the file is left in place for the process that is
                ' about to pick it up.
                If frmMaster.gIgnorThisCallEvent Then
                    '   if waitint to 'ignore' another call event then leave file as is, which ever process is about to pick up it
                    ' will also delete it when its ignor flag is found to have elapsed

                Else
                    Dim strDeleteFile As String = gDatabasePathName & gTempLastCallFileName
                    If IO.File.Exists(strDeleteFile) Then
                        IO.File.Delete(strDeleteFile)
                    End If
                End If
            Catch ex As Exception
                DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
            End Try
        End If
    End Sub
#End Region
End Class

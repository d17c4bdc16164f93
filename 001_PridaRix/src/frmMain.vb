' Main window of a tray-resident program: its menu and its tray icon's menu open the other forms
' held in shared frmMaster fields, show help, handle registration and end the program. Each form
' field is reused while it is alive and rebuilt when it is Nothing or disposed. Modal forms are
' disposed and cleared after ShowDialog, while modeless ones stay alive. The window position is
' restored at construction and at load, and saved on every move and on hide. Exit, confirmed exit
' and closing the window all run Shutdown, which ends the process.
Imports Microsoft.Win32
Imports System.Management

Public Class frmMain
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        Me.Text = "PridaRix - Main"
        ' The position is restored here and again in frmMain_Load.
        Me.Location = LoadFormPositions(Me.Name)
        'grab the empty picture from this picture box
        gEmptyPicture = EmptyPicture.Image
    End Sub

    ' Event handler for the form's Closing event.
    Private Sub frmMain_Closing(ByVal sender As Object, _
       ByVal e As System.ComponentModel.CancelEventArgs) _
       Handles MyBase.Closing

        ' Closing the window runs the full shutdown rather than hiding to the tray, and Shutdown
        ' ends the process with End.
        ShutDown()
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = LoadFormPositions(Me.Name)
        ' defines the help file to use
        HelpProvider.HelpNamespace = gHelpPathAndFileName
        ' F1 on any control of this form reaches frmMain_KeyDown
        Me.KeyPreview = True

        ' This fixed 235 by 235 size replaces the designer's size on every load.
        Me.Height = 235
        Me.Width = 235

        'disable NT only reg functions on Win9x
        MenuWindowsLog.Enabled = gWindows2000orAbove
    End Sub

    ''' <summary>
    ''' This is public so other code can bring the main window forward, and DoEvents lets the
    ''' pending show and activate messages run before it returns.
    ''' </summary>
    Public Sub RevealMe()
        Me.Show()
        Me.BringToFront()
        Me.Activate()
        'assume the user wants to see the main form
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The position is saved on every move, so the stored position stays current even if the
    ''' process ends abruptly.
    ''' </summary>
    Private Sub frmMain_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Move
        SaveFormPositions(Me.Name)
    End Sub

    ''' <summary>
    ''' This one handler serves both the icon double-click and the tray menu's main item.
    ''' </summary>
    Private Sub SysTrayIcon_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SysTrayIcon.DoubleClick, SysTrayMainMenu.Click
        SysTrayIcon.Visible = True
        Me.Show()
        Me.BringToFront()
        Me.Activate()
    End Sub

    Private Sub Settings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuSettings.Click, SysTraySettings.Click
        Try

            ' A new form is built only when none exists or the last one was disposed.
            If frmMaster.frmSettings Is Nothing OrElse frmMaster.frmSettings.IsDisposed Then
                frmMaster.frmSettings = New frmSettings
            End If

            ' If the form is already open it is only brought forward. Otherwise it is shown
            ' modally, then disposed and cleared so the next click builds a fresh one.
            If frmMaster.frmSettings.visible Then
                frmMaster.frmSettings.bringtofront()
            Else
                frmMaster.frmSettings.ShowDialog()
                frmMaster.frmSettings.Dispose()
                frmMaster.frmSettings = Nothing
            End If

        Catch ex As Exception
            ' The failing method's name and the message are joined with gFail and logged.
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub

    Private Sub SessionLog_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuSessionLog.Click, SysTraySessionLog.Click
        ' since this is modeless, show instead of show dialog
        frmMaster.frmSessionLog.Show()
        frmMaster.frmSessionLog.BringToFront()
    End Sub

    Private Sub MenuWindowsLog_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuWindowsLog.Click, SysTrayAppLog.Click
        ' this is also modeless, so show it
        If frmMaster.frmViewWindowsLog Is Nothing OrElse frmMaster.frmViewWindowsLog.IsDisposed Then
            ' This modeless form is kept after showing, and only a missing or disposed instance is
            ' replaced.
            frmMaster.frmViewWindowsLog = New frmViewWindowsLog
        End If
        frmMaster.frmViewWindowsLog.Show()
        frmMaster.frmViewWindowsLog.BringToFront()
    End Sub

    Private Sub Exit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuExit.Click, SysTrayExitApp.Click
        ' if confirm app shutdown setting is turned on
        ' then we pop up the confirm shutdown form
        ' otherwise, just set gExitNow to true 
        ' and if gExitNow is true, call Shutdown
        If gConfirmShutDown Then
            If frmMaster.frmConfirmExit Is Nothing OrElse frmMaster.frmConfirmExit.IsDisposed Then
                frmMaster.frmConfirmExit = New frmConfirmExit
            End If
            ' ShowDialog blocks until the confirm form closes, and gExitNow, read below, then
            ' decides whether shutdown runs.
            frmMaster.frmConfirmExit.ShowDialog()
        Else
            gExitNow = True
        End If
        ' When confirmation is off, gExitNow was just set to True, so Shutdown runs at once.
        If gExitNow Then
            Shutdown()
        End If
    End Sub

    Private Sub MenuRegister_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuRegister.Click
        ' A fresh form is made each time and disposed as soon as the modal dialog returns.
        Dim F As New frmRegister
        F.ShowDialog()
        F.Dispose()
        'check again for reg now
        If IsRegistrationCodeValid(gRegistrationCode) Then
            'they have successfully registered
            frmMaster.frmMain.MenuRegisterSeperator.visible = False
            ' After a valid code, both the Register item and its separator are hidden through
            ' frmMaster.frmMain.
            frmMaster.frmMain.MenuRegister.visible = False
        End If
    End Sub

    Private Sub About_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuAbout.Click, SysTrayAbout.Click
        If frmMaster.frmAbout Is Nothing OrElse frmMaster.frmAbout.IsDisposed Then
            frmMaster.frmAbout = New frmAbout
        End If

        ' This follows the same reuse, show modally, dispose and clear pattern as the settings
        ' handler.
        If frmMaster.frmAbout.Visible Then
            frmMaster.frmAbout.bringtofront()
        Else
            frmMaster.frmAbout.ShowDialog()
            frmMaster.frmAbout.Dispose()
            frmMaster.frmAbout = Nothing
        End If

    End Sub

    Private Sub MenuDirectory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuDirectory.Click, SysTrayDirectory.Click
        If frmMaster.frmDirectory Is Nothing OrElse CBool(frmMaster.frmDirectory.IsDisposed) Then
            frmMaster.frmDirectory = New frmDirectory
        End If
        ' The flag is set before Show, and the directory form acts on it.
        gForcedDirectoryMove = True
        frmMaster.frmDirectory.Show()
    End Sub

    Private Sub MenuHistory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuHistory.Click, SysTrayHistory.Click
        If frmMaster.frmHistory Is Nothing OrElse CBool(frmMaster.frmHistory.IsDisposed) Then
            frmMaster.frmHistory = New frmHistory
        End If
        gForcedHistoryMove = True
        frmMaster.frmHistory.Show()
    End Sub

    Private Sub MenuClipboardDial_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuDial.Click, SysTrayClipBoardDial.Click
        If gDialOut Then
            ' The number is cleared so the dial-out form does not start with a number left from an
            ' earlier call.
            gNumberToDial = ""
            If frmMaster.frmDialOut Is Nothing OrElse frmMaster.frmDialOut.IsDisposed Then
                frmMaster.frmDialOut = New FrmDialOut
            End If
            frmMaster.frmDialOut.Show()
            frmMaster.frmDialOut.BringToFront()
        Else
            MsgBox("Dialout disabled in settings")
        End If
    End Sub

    Private Sub MenuHelpContents_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuHelpContents.Click, SystrayHelp.Click
        Try

            ' The namespace is set again before each call, so a changed gHelpPathAndFileName is
            ' used.
            HelpProvider.HelpNamespace = gHelpPathAndFileName
            Help.ShowHelp(Me, HelpProvider.HelpNamespace)

        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
            ' Any help failure is logged and then reported through ProblemsWithHelp.
            ProblemsWithHelp()
        End Try
    End Sub

    Private Sub MenuHelpIndex_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuHelpIndex.Click
        Try

            HelpProvider.HelpNamespace = gHelpPathAndFileName
            Help.ShowHelpIndex(Me, HelpProvider.HelpNamespace)

        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
            ProblemsWithHelp()
        End Try
    End Sub

    Private Sub frmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
         Handles MyBase.KeyDown
        Try

            'check for F1 key
            If e.KeyCode = Keys.F1 Then
                ' F1 uses the namespace set at load or by the last help menu call, without
                ' rereading gHelpPathAndFileName.
                Help.ShowHelp(Me, HelpProvider.HelpNamespace)
            End If

        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
            ProblemsWithHelp()
        End Try
    End Sub

    Private Sub MenuHelpSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuHelpSearch.Click
        ' show the search window
        Try
            HelpProvider.HelpNamespace = gHelpPathAndFileName
            ' HelpNavigator.Find with an empty parameter opens help at its search page.
            Help.ShowHelp(Me, HelpProvider.HelpNamespace, HelpNavigator.Find, "")

        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
            ProblemsWithHelp()
        End Try
    End Sub

    Public Sub UpdateSystrayIcon(ByVal IconText As String)
        Try

            ' The icon is made visible before its text changes and then set to gShowIcon.
            SysTrayIcon.Visible = True
            ' The text is cut to 63 characters, the NotifyIcon tooltip limit in .NET Framework, so
            ' a 100-character text shows only its first 63.
            SysTrayIcon.Text = Microsoft.VisualBasic.Left(IconText, 63)
            SysTrayIcon.Visible = gShowIcon
            'force refresh
            Me.Refresh()

        Catch ex As Exception
            ' do nothing, inactive CC inst.
        End Try
    End Sub

    ''' <summary>
    ''' The window is hidden, not closed, so the program keeps running in the tray. The icon goes
    ''' back to gShowIcon, which undoes an earlier Hide Icon choice.
    ''' </summary>
    Private Sub btnOK_or_MenuClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click, MenuClose.Click
        SaveFormPositions(Me.Name)
        Me.Hide()
        SysTrayIcon.Visible = gShowIcon
    End Sub

    Private Sub SysTrayHideIcon_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SysTrayHideIcon.Click
        If MsgBox("Are you sure you want to hide PridaRix's icon?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "PridaRix - Confirm Hide Icon") = MsgBoxResult.Yes Then
            ' The icon stays hidden until UpdateSystrayIcon or OK/Close sets it back to gShowIcon.
            SysTrayIcon.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The tray icon is removed first so it does not linger after exit. End then stops the process
    ''' at once, so no code after this call, and nothing left in the calling handler, ever runs.
    ''' </summary>
    Protected Sub Shutdown()
        SysTrayIcon.Visible = False
        SaveFormPositions(Me.Name)
        frmMaster.DeleteRevealFile()
        frmMaster.Application_ShutDown()
        End
    End Sub


End Class

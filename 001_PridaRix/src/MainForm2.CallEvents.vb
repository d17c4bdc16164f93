' Turns telephony and sound events from a line-control component into log entries, changes to
' AppUtilities flags and late-bound calls on automation windows. OnCallState is the main
' dispatcher: for each numeric call state it logs, bails out, starts ring handling, or falls
' through to RunOnceInitialization, which returns the line and UI to an idle footing.
' OnBeforeDisconnect and OnSoundState act on the same shared flags, and several handlers check
' IsSuspended, IsEditing or IsBusy before doing anything. The Queue* methods post preassigned
' invokers to the form's thread with BeginInvoke.
Imports System.Threading

Partial Public NotInheritable Class MainForm2
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Each invoker is passed to BeginInvoke by its matching Queue* method, so it must hold a
  ''' delegate before that method is called.
  ''' </summary>
  Private _refreshInvoker As MethodInvoker
  Private _panelInvoker As MethodInvoker
  Private _displayInvoker As MethodInvoker
  Private _closeInvoker As MethodInvoker
  Private _soundResetInvoker As MethodInvoker

#Region "Form Events"
  ''' <summary>
  ''' Each case compares the state with a literal number cast to the enum, so only the numeric value
  ''' picks the branch; a number not listed, such as 14, reaches Case Else and is logged with its
  ''' ToString. Any exception is caught and logged with the failing method's name rather than
  ''' escaping into the component's event.
  ''' </summary>
  Private Sub OnCallState(ByVal sender As Object, ByVal e As AxDorroNo.IKDPhoneEvents_OnCallStateEvent)
    Try
      Dim phoneState As DorroNo.TxCallState

      phoneState = e.callState

      Select Case phoneState
        Case CType(1, DorroNo.TxCallState)
          AppUtilities.WriteLog(StringDecoder.Decode(-98449240), True, False)
          AppUtilities.SetProcessPriority(ProcessPriorityClass.Normal)
          AppUtilities.IsLineOpen = True
          ' Each pending flag is cleared before its action runs, so a failing ApplyUpdate or
          ' ReloadSettings is not retried when this state is raised again; the exception still
          ' ends up in the Catch below.
          If AppUtilities.IsUpdatePending Then
            AppUtilities.IsUpdatePending = False
            AppUtilities.ApplyUpdate()
          End If
          If AppUtilities.IsReloadPending Then
            AppUtilities.IsReloadPending = False
            AppUtilities.ReloadSettings()
          End If
          ' Member names are decoded strings resolved by CallByName at run time, so a name the
          ' target lacks fails only here, as an exception logged by the Catch.
          CallByName(CallByName(AppUtilities.AutomationFactory.StatusWindow, StringDecoder.Decode(-98447528), CallType.Get), StringDecoder.Decode(-98447549), CallType.Let, True)

        Case CType(2, DorroNo.TxCallState)
          AppUtilities.WriteLog(StringDecoder.Decode(-98447503), True, False)

        Case CType(3, DorroNo.TxCallState)
          AppUtilities.WriteLog(StringDecoder.Decode(-98447507), True, False)

        Case CType(4, DorroNo.TxCallState)
          AppUtilities.WriteLog(StringDecoder.Decode(-98447586), True, False)
          ' State 4 does nothing while suspended.
          If AppUtilities.IsSuspended Then
            AppUtilities.WriteLog(StringDecoder.Decode(-98447578), True, False)
            Exit Select
          End If
          ' It also does nothing while editing with the options window present and its Boolean
          ' property False; OrElse means the property is never read when the window is Nothing.
          If AppUtilities.IsEditing AndAlso Not (AppUtilities.AutomationFactory.OptionsWindow Is Nothing OrElse CBool(CallByName(AppUtilities.AutomationFactory.OptionsWindow, StringDecoder.Decode(-98447388), CallType.Get))) Then
            AppUtilities.WriteLog(StringDecoder.Decode(-98447377), True, False)
            Exit Select
          End If
          ' Only when neither guard applied are the device reset, ringing cleared and the primary
          ' window called.
          ApplicationHost.ResetDevice()
          AppUtilities.IsRinging = False
          CallByName(AppUtilities.AutomationFactory.PrimaryWindow, StringDecoder.Decode(-98447789), CallType.Method)

        Case CType(13, DorroNo.TxCallState)
          AppUtilities.WriteLog(StringDecoder.Decode(-98447802), True, False)

        Case CType(11, DorroNo.TxCallState)
          AppUtilities.WriteLog(StringDecoder.Decode(-98447749), True, False)

        Case CType(12, DorroNo.TxCallState)
          AppUtilities.WriteLog(StringDecoder.Decode(-98447841), True, False)

        Case CType(10, DorroNo.TxCallState)
          AppUtilities.WriteLog(StringDecoder.Decode(-98447824), True, False)

        Case CType(6, DorroNo.TxCallState)
          AppUtilities.CurrentLanguage = AppUtilities.Language.Standard
          ' The two number inputs survive this state while IsInputLocked is True; the language is
          ' reset either way.
          If Not AppUtilities.IsInputLocked Then
            AppUtilities.AlternateInput = String.Empty
            AppUtilities.PrimaryNumber = String.Empty
          End If
          AppUtilities.WriteLog(StringDecoder.Decode(-98447664), True, False)

        Case CType(7, DorroNo.TxCallState)
          ' Return leaves the handler at once during shutdown, so neither the language nor the
          ' ring count changes.
          If AppUtilities.IsShutdown Then
            AppUtilities.WriteLog(StringDecoder.Decode(-98447647), True, False)
            Return
          End If
          AppUtilities.CurrentLanguage = AppUtilities.Language.Standard
          AppUtilities.IsCallActive = True
          ' param1 carries the ring count for this state; it is stored before HandleIncomingRing
          ' so that method and the later state-9 check can read it.
          AppUtilities.RingCount = e.param1
          AppUtilities.HandleIncomingRing()

        Case CType(5, DorroNo.TxCallState)
          If Me.Visible Then
            Me.Hide()
          End If
          ' While recording, the close is deferred: IsClosePending is set, a primary-window
          ' property is set to 2 and any playing sound is stopped, with DoEvents letting the
          ' window's stop call be processed before StopSound.
          If AppUtilities.IsRecording Then
            AppUtilities.WriteLog(StringDecoder.Decode(-98447699), True, False)
            AppUtilities.IsClosePending = True
            CallByName(CallByName(AppUtilities.AutomationFactory.PrimaryWindow, StringDecoder.Decode(-98448014), CallType.Get), StringDecoder.Decode(-98448027), CallType.Let, 2)
            If AppUtilities.IsSoundPlaying Then
              CallByName(CallByName(AppUtilities.AutomationFactory.PrimaryWindow, StringDecoder.Decode(-98448101), CallType.Get), StringDecoder.Decode(-98526667), CallType.Method)
              Application.DoEvents()
              AppUtilities.StopSound()
            End If
            AppUtilities.IsRunning = True
          Else
            AppUtilities.WriteLog(StringDecoder.Decode(-98448114), True, False)
            ' When not recording and the options window is open with its property False, that
            ' window is called and a message shown; DialogResult is then set to None, the value
            ' that does not close a form shown modally.
            If Not (AppUtilities.AutomationFactory.OptionsWindow Is Nothing OrElse CBool(CallByName(AppUtilities.AutomationFactory.OptionsWindow, StringDecoder.Decode(-98448071), CallType.Get))) Then
              CallByName(AppUtilities.AutomationFactory.OptionsWindow, StringDecoder.Decode(-98448084), CallType.Method)
              MsgBox(StringDecoder.Decode(-98447913), MsgBoxStyle.Information, StringDecoder.Decode(-98447933))
              Me.DialogResult = DialogResult.None
            End If
          End If
          ' Both branches end here; Thread.Sleep blocks the handling thread for 2000 ms after
          ' messages are pumped.
          CallByName(AppUtilities.AutomationFactory.PrimaryWindow, StringDecoder.Decode(-98447901), CallType.Method)
          Application.DoEvents()
          Thread.Sleep(2000)

        Case CType(9, DorroNo.TxCallState)
          AppUtilities.ProgressStep = 0
          AppUtilities.WriteLog(StringDecoder.Decode(-98447978), True, False)
          ' Busy or editing skips this state entirely, including the RunOnceInitialization call at
          ' the end.
          If AppUtilities.IsBusy OrElse AppUtilities.IsEditing Then
            AppUtilities.WriteLog(StringDecoder.Decode(-98447950), True, False)
            Exit Select
          End If
          If Not AppUtilities.IsStopRequested Then
            If AppUtilities.IsAutoAnswerEnabled Then
              ' AndAlso binds tighter than OrElse, so this reads IsCompleted OrElse (RingCount = 1
              ' AndAlso Not IsPending). With IsCompleted False, RingCount 1 and IsPending False it
              ' initializes and returns; with RingCount 2 it falls through to the idle-time check.
              If AppUtilities.IsCompleted OrElse AppUtilities.RingCount = 1 AndAlso Not AppUtilities.IsPending Then
                AppUtilities.WriteLog(StringDecoder.Decode(-98448257), True, False)
                RunOnceInitialization()
                Return
              End If
            End If
            ' DateDiff counts whole seconds: last activity 45 seconds ago gives 45 > 30 and runs a
            ' lookup with both inputs set to the same decoded value, while exactly 30 does not.
            If DateDiff(DateInterval.Second, AppUtilities.LastActivityTime, Now) > 30 Then
              AppUtilities.WriteLog(StringDecoder.Decode(-98448367), True, False)
              AppUtilities.AlternateInput = StringDecoder.Decode(-98528418)
              AppUtilities.PrimaryNumber = StringDecoder.Decode(-98528418)
              AppUtilities.RunLookup()
            End If
          End If
          ' Reached when stop was requested or no early return happened, so the idle reset runs in
          ' both cases.
          RunOnceInitialization()

        Case CType(0, DorroNo.TxCallState)
          AppUtilities.WriteLog(StringDecoder.Decode(-98448156), True, False)
          ' State 0 is ignored while suspended or busy.
          If AppUtilities.IsSuspended Then
            AppUtilities.WriteLog(StringDecoder.Decode(-98448233), True, False)
            Exit Select
          End If
          If AppUtilities.IsBusy Then
            AppUtilities.WriteLog(StringDecoder.Decode(-98448223), True, False)
            Exit Select
          End If
          CallByName(AppUtilities.AutomationFactory.PrimaryWindow, StringDecoder.Decode(-98446492), CallType.Method)
          ' Sets the same property name that state 1 sets to True, here to False, on a sub-object
          ' of the status window.
          CallByName(CallByName(AppUtilities.AutomationFactory.StatusWindow, StringDecoder.Decode(-98446481), CallType.Get), StringDecoder.Decode(-98447549), CallType.Let, False)
          AppUtilities.IsRinging = False

        Case CType(18, DorroNo.TxCallState)
          AppUtilities.WriteLog(StringDecoder.Decode(-98446574), True, False)

        Case CType(8, DorroNo.TxCallState)
          ' The error text is fetched from param1 and logged; relaunch happens only when
          ' AutoRestartOnError is set and that text starts with a decoded prefix.
          AppUtilities.WriteLog(StringDecoder.Decode(-98528005) & ConnectionMonitor.GetErrorMsg(e.param1), True, False)
          If AppUtilities.AutoRestartOnError AndAlso ConnectionMonitor.GetErrorMsg(e.param1).StartsWith(StringDecoder.Decode(-98446544)) Then
            RelaunchSelf()
          End If

        Case Else
          AppUtilities.WriteLog(StringDecoder.Decode(-98446411) & e.callState.ToString, True, False)

      End Select

    Catch ex As Exception
      AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
    End Try
  End Sub

  Private Sub OnFirstShown(ByVal sender As Object, e As System.EventArgs)
    ' The flag is set before ShutdownCall runs, so later Shown events skip it even if the call
    ' throws.
    If Not AppUtilities.IsFirstShownHandled Then
      AppUtilities.IsFirstShownHandled = True
      ShutdownCall(StringDecoder.Decode(-98446418))
      Application.DoEvents()
    End If
  End Sub

  Private Sub OnVuMeter(ByVal sender As System.Object, ByVal e As AxDorroNo.IKDVoiceEvents_OnVUMeterEvent)
  End Sub
#End Region

#Region "Form Delegates"
  ''' <summary>
  ''' BeginInvoke returns at once without waiting for the invoker; it needs the form's window handle
  ''' to exist.
  ''' </summary>
  Public Sub QueueStateRefresh()
    Dim myResults As IAsyncResult = BeginInvoke(_refreshInvoker)
  End Sub

  Public Sub QueuePanelUpdate()
    Dim myResults As IAsyncResult = BeginInvoke(_panelInvoker)
  End Sub

  Public Sub QueueDisplayUpdate()
    Dim myResults As IAsyncResult = BeginInvoke(_displayInvoker)
  End Sub

  Public Sub QueueClosePanel()
    Dim myResults As IAsyncResult = BeginInvoke(_closeInvoker)
  End Sub

  Public Sub QueueSoundReset()
    Dim myResults As IAsyncResult = BeginInvoke(_soundResetInvoker)
  End Sub
#End Region

#Region "Restart"
  ''' <summary>
  ''' Starts a new process of a decoded file through shell execution with a decoded verb and no
  ''' window; this method does not end the current process.
  ''' </summary>
  Private Sub RelaunchSelf()
    Try
      AppUtilities.WriteLog(StringDecoder.Decode(-98446846), True, False)
      Dim restartProcess As New Process()
      restartProcess.StartInfo.Verb = StringDecoder.Decode(-98446790)
      restartProcess.StartInfo.CreateNoWindow = True
      restartProcess.StartInfo.UseShellExecute = True
      ' The command line is uppercased, has a decoded token removed and is trimmed only to decide
      ' which argument form to use; the arguments passed on are built from the untouched command
      ' line.
      Dim arguments As String = Command().ToString().Trim()
      arguments = UCase(arguments)
      arguments = arguments.Replace(StringDecoder.Decode(-98435482), String.Empty)
      arguments = arguments.Trim()
      AppUtilities.WriteLog(StringDecoder.Decode(-98446803) & arguments, True, False)
      ' If the command line held nothing but the removed token, arguments is empty and a decoded
      ' prefix plus the current time is used; otherwise the original command line gets one of two
      ' suffixes depending on IsElevated, then the time.
      If arguments.Length = 0 Then
        restartProcess.StartInfo.Arguments = StringDecoder.Decode(-98446602) & CStr(Now)
      ElseIf AppUtilities.IsElevated Then
        restartProcess.StartInfo.Arguments = Command().ToString().Trim() & StringDecoder.Decode(-98446622) & CStr(Now)
      Else
        restartProcess.StartInfo.Arguments = Command().ToString().Trim() & StringDecoder.Decode(-98446700) & CStr(Now)
      End If
      restartProcess.StartInfo.FileName = StringDecoder.Decode(-98446719)
      restartProcess.Start()
      ' Dispose releases the Process object only; the started process keeps running.
      restartProcess.Dispose()
      Application.DoEvents()
    Catch ex As Exception
      AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
    End Try
  End Sub
#End Region

#Region "Call End Processes"
  ''' <summary>
  ''' Stops the primary-window sound and local sound, clears the in-progress flag and, in standby
  ''' view, marks a close pending and shows the standby view.
  ''' </summary>
  Private Sub ShutdownCall(ByVal reason As String)
    Try
      AppUtilities.WriteLog(reason, True, False)
      CallByName(CallByName(AppUtilities.AutomationFactory.PrimaryWindow, StringDecoder.Decode(-98446659), CallType.Get), StringDecoder.Decode(-98526667), CallType.Method)
      AppUtilities.StopSound()
      AppUtilities.WriteLog(StringDecoder.Decode(-98446688), True, False)
      AppUtilities.IsCallInProgress = False
      If AppUtilities.CurrentViewMode = AppUtilities.ViewMode.Standby Then
        AppUtilities.IsClosePending = True
        AppUtilities.ShowStandbyView()
      End If
    Catch ex As Exception
      AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98447016) & ex.Message, True, False)
    End Try
    ' A separate Try, so the hold flag is still cleared and the window method still called when
    ' the first block throws.
    Try
      AppUtilities.IsOnHold = False
      CallByName(AppUtilities.AutomationFactory.PrimaryWindow, StringDecoder.Decode(-98447032), CallType.Method)
    Catch ex As Exception
      AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98446989) & ex.Message, True, False)
    End Try
  End Sub

  ''' <summary>
  ''' Returns caller data, fax state, lookup flags, labels and duration to a fresh state and stamps
  ''' LastResetTime. It touches label controls, so it belongs on the form's thread.
  ''' </summary>
  Private Sub ResetCallState()
    Try
      AppUtilities.IsCallActive = True
      AppUtilities.CallerName = String.Empty
      AppUtilities.CallerNumber = String.Empty
      AppUtilities.IsRecording = False
      AppUtilities.IsOnHold = False
      CallByName(CallByName(AppUtilities.AutomationFactory.PrimaryWindow, StringDecoder.Decode(-98447005), CallType.Get), StringDecoder.Decode(-98525264), CallType.Let, False)
      AppUtilities.CurrentViewMode = AppUtilities.ViewMode.Inactive
      ' IsUpgradeMode is set True before ApplyConfiguration here, whereas RunOnceInitialization
      ' sets it False first, so the two paths apply configuration under opposite modes.
      AppUtilities.IsUpgradeMode = True
      FaxController.FaxStop()
      AppUtilities.IsFaxSending = False
      AppUtilities.IsFaxReceiving = False
      AppUtilities.HasChanges = False
      AppUtilities.IsUpdatePending = False
      AppUtilities.ApplyConfiguration()
      CallerNameLabel.Text = String.Empty
      CallerNumberLabel.Text = String.Empty
      CallerLocationLabel.Text = String.Empty
      CallerNoteLabel.Text = String.Empty
      AppUtilities.PrimaryNumber = String.Empty
      AppUtilities.AlternateInput = String.Empty
      AppUtilities.IsAlertShown = False
      AppUtilities.LastResetTime = Now
      AppUtilities.IsLookupDone = False
      AppUtilities.IsLookupQueued = False
      AppUtilities.IsAnswered = False
      AppUtilities.CallDuration = 0
    Catch ex As Exception
      AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
    End Try
  End Sub
#End Region

#Region "Call Start Processes"
  Private Sub NotifyCallStarted()
    Try
      ' The order of tests matters: auto-answer with RingCount 0 or 1 only logs, even when
      ' IsFaulted is also True.
      If AppUtilities.IsAutoAnswerEnabled AndAlso AppUtilities.RingCount < 2 Then
        AppUtilities.WriteLog(StringDecoder.Decode(-98447068), True, False)
      ElseIf AppUtilities.IsFaulted Then
        AppUtilities.WriteLog(StringDecoder.Decode(-98446863), True, False)
      Else
        AppUtilities.WriteLog(StringDecoder.Decode(-98446974) & CStr(AppUtilities.AnswerDelay) & StringDecoder.Decode(-98446943), True, False)
        ' Rnd returns at least 0 and below 1, so CallId falls between 0 and 10000; for example
        ' 0.12345 gives 1234.5, which CInt rounds to the even 1234.
        AppUtilities.CallId = CInt(Rnd() * 10000)
        AppUtilities.AlternateInput = StringDecoder.Decode(-98528418)
        AppUtilities.PrimaryNumber = StringDecoder.Decode(-98528418)
        AppUtilities.RunLookup()
      End If
    Catch ex As Exception
      AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
    End Try
  End Sub

  ''' <summary>
  ''' Guards against re-entry: the DoEvents loop below can raise line events that call this method
  ''' again, and those nested calls do nothing while _initialized is True. The flag is a Static
  ''' local, so it is kept per form instance. It is cleared after the cleanup steps, whether or not
  ''' DeleteLegacyFiles or Synchronize throws.
  ''' </summary>
  Public Sub RunOnceInitialization()
    Static _initialized As Boolean = False
    If Not _initialized Then
      Try
        _initialized = True
        ' IsCompleted is cleared first so the auto-answer test in call state 9 no longer sees it
        ' as done.
        AppUtilities.IsCompleted = False
        If AppUtilities.IsSoundEnabled Then
          AppUtilities.PlayAlert(2)
        End If
        AppUtilities.WriteLog(StringDecoder.Decode(-98447341), True, False)
        AppUtilities.IsCallActive = False
        AppUtilities.IsInputLocked = False
        If Not AppUtilities.IsFaulted Then
          ' A value of 1 from the nested primary-window property is logged once, then the loop
          ' re-reads it by late binding and pumps messages until it changes; line events raised
          ' meanwhile find _initialized True and return.
          If CallByName(CallByName(AppUtilities.AutomationFactory.PrimaryWindow, StringDecoder.Decode(-98447345), CallType.Get), StringDecoder.Decode(-98546300), CallType.Get) = 1 Then
            AppUtilities.WriteLog(StringDecoder.Decode(-98447310), True, False)
          End If
          While CallByName(CallByName(AppUtilities.AutomationFactory.PrimaryWindow, StringDecoder.Decode(-98447167), CallType.Get), StringDecoder.Decode(-98546300), CallType.Get) = 1
            Application.DoEvents()
          End While
          ' The device reset and the speaker-state call below are skipped when IsFaulted is True.
          ApplicationHost.ResetDevice()
        End If
        If Not AppUtilities.IsFaulted Then
          CallByName(CallByName(AppUtilities.AutomationFactory.PrimaryWindow, StringDecoder.Decode(-98447116), CallType.Get), StringDecoder.Decode(-98527013), CallType.Method, CType(0, DorroNo.TxMicSpeakerState))
        End If
        AppUtilities.CallerName = String.Empty
        AppUtilities.CallerNumber = String.Empty
        AppUtilities.IsRecording = False
        AppUtilities.IsOnHold = False
        CallByName(CallByName(AppUtilities.AutomationFactory.PrimaryWindow, StringDecoder.Decode(-98447105), CallType.Get), StringDecoder.Decode(-98525264), CallType.Let, False)
        ' View mode, running state and upgrade mode are set before ApplyConfiguration so the
        ' configuration applied sees the active, non-upgrade state.
        AppUtilities.CurrentViewMode = AppUtilities.ViewMode.Active
        AppUtilities.IsRunning = True
        AppUtilities.IsUpgradeMode = False
        AppUtilities.ApplyConfiguration()
        If Not AppUtilities.IsFaulted Then
          ' The window method runs only when the options window exists with its Boolean property
          ' False, a nested string property equals a decoded value, and no message playback or fax
          ' transfer is under way; Or evaluates all three flags.
          If Not (AppUtilities.AutomationFactory.OptionsWindow Is Nothing OrElse CBool(CallByName(AppUtilities.AutomationFactory.OptionsWindow, StringDecoder.Decode(-98447134), CallType.Get))) AndAlso CallByName(CallByName(AppUtilities.AutomationFactory.OptionsWindow, StringDecoder.Decode(-98447211), CallType.Get), StringDecoder.Decode(-98538057), CallType.Get) = StringDecoder.Decode(-98528259) AndAlso Not (AppUtilities.IsPlayingMessage Or AppUtilities.IsFaxReceiving Or AppUtilities.IsFaxSending) Then
            CallByName(AppUtilities.AutomationFactory.PrimaryWindow, StringDecoder.Decode(-98447208), CallType.Method)
          End If
        End If
      Catch ex As Exception
        AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98447229) & ex.Message, True, False)
      End Try
      ' Runs even when the first block threw, so legacy files are removed and the session
      ' synchronized on every pass.
      Try
        AppUtilities.DeleteLegacyFiles()
        AppUtilities.ClientSession.Synchronize()
      Catch ex As Exception
        AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98447194) & ex.Message, True, False)
      Finally
        _initialized = False
      End Try
    End If
  End Sub
#End Region

#Region "Line and Sound Events"
  Private Sub OnBeforeDisconnect(ByVal sender As Object, ByVal e As AxDorroNo.IKDPhoneEvents_OnBeforeDisconnectEvent)
    ' Same guards as call state 4: nothing happens while suspended, or while editing with the
    ' options window present and its property False.
    If AppUtilities.IsSuspended Then
      AppUtilities.WriteLog(StringDecoder.Decode(-98447578), True, False)
      Return
    End If
    If AppUtilities.IsEditing AndAlso Not (AppUtilities.AutomationFactory.OptionsWindow Is Nothing OrElse CBool(CallByName(AppUtilities.AutomationFactory.OptionsWindow, StringDecoder.Decode(-98445479), CallType.Get))) Then
      AppUtilities.WriteLog(StringDecoder.Decode(-98445492), True, False)
      Return
    End If
    RunOnceInitialization()
    CallByName(CallByName(AppUtilities.AutomationFactory.PrimaryWindow, StringDecoder.Decode(-98445516), CallType.Get), StringDecoder.Decode(-98445505), CallType.Method)
    ' During message playback the line is hung up 1200 ms after the sub-object call, blocking the
    ' handling thread for that time.
    If AppUtilities.IsPlayingMessage Then
      Thread.Sleep(1200)
      AppUtilities.HangUpLine()
    End If
  End Sub

  ''' <summary>
  ''' Only states 3, 5, 6, 7 and 8 act; state 4 is listed with no action, and any other state falls
  ''' out of the Select unhandled.
  ''' </summary>
  Private Sub OnSoundState(ByVal sender As Object, ByVal e As AxDorroNo.IKDVoiceEvents_OnSoundStateEvent)
    Select Case e.state
      Case CType(3, DorroNo.TxSoundState)
        ' In state 3 the primary window is called only while IsLoopPlayback is set.
        If AppUtilities.IsLoopPlayback Then
          CallByName(AppUtilities.AutomationFactory.PrimaryWindow, StringDecoder.Decode(-98445528), CallType.Method)
        End If
      Case CType(8, DorroNo.TxSoundState)
        AppUtilities.WriteLog(StringDecoder.Decode(-98445357) & ConnectionMonitor.GetErrorMsg(e.errorNumber), True, False)
      Case CType(5, DorroNo.TxSoundState)
        AppUtilities.WriteLog(StringDecoder.Decode(-98445340), True, False)
      Case CType(6, DorroNo.TxSoundState)
        AppUtilities.WriteLog(StringDecoder.Decode(-98445421), True, False)
      Case CType(7, DorroNo.TxSoundState)
        ' State 7 clears IsSoundPlaying, which call state 5 checks before stopping sound; during
        ' message playback it also hangs up the line.
        AppUtilities.IsSoundPlaying = False
        If AppUtilities.IsPlayingMessage Then
          AppUtilities.WriteLog(StringDecoder.Decode(-98445429), True, False)
          AppUtilities.HangUpLine()
        End If
      Case CType(4, DorroNo.TxSoundState)
    End Select
  End Sub
#End Region

End Class

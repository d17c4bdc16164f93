''' <summary>
''' Holds one background worker that drains the e-mail database. Any number of QueueEmail calls
''' share it.
''' </summary>
Friend Module EmailDispatcher
#Region "Member Variables"
  '***************** Start of Member Variables *****************

  Private WithEvents bwNetworkChecker As System.ComponentModel.BackgroundWorker

  '******************* End of Member Variables *****************
#End Region

#Region "Methods"
  '**************** Begin of Methods ****************

  '   NAME:  QueueEmail
  '   DESC:  Single access for adding to queue and triggering background worker.
  ' INPUTS:  MailMessage to send
  Friend Sub QueueEmail(ByVal xoMailMsg As Chilkat.Email)
    AppUtilities.WriteLog("", True, False)
    ' The e-mail is saved before the worker check. A busy worker keeps looping while FetchCount()
    ' > 0, so it still picks up this message.
    EmailDatabase.SaveEmail(xoMailMsg)
    ' A new worker is started only when none exists or the last one has finished.
    If bwNetworkChecker Is Nothing OrElse Not bwNetworkChecker.IsBusy Then
      StartWorker()
    End If
  End Sub

  '   NAME:  StartWorker
  '   DESC:  Creates new bg worker
  Friend Sub StartWorker()
    Try
      If bwNetworkChecker IsNot Nothing Then
        bwNetworkChecker.CancelAsync()
        bwNetworkChecker = Nothing
      End If
    Catch ex As Exception
    End Try
    Try
      ' A fresh instance is created each time because RunWorkerAsync throws while a
      ' BackgroundWorker is still busy.
      bwNetworkChecker = New System.ComponentModel.BackgroundWorker
      bwNetworkChecker.WorkerReportsProgress = False
      bwNetworkChecker.WorkerSupportsCancellation = True
      bwNetworkChecker.RunWorkerAsync()
    Catch ex As Exception
      AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & ":  " & ex.Message, True, False)
    End Try
  End Sub

  '******************* Begin of Mail Man Send *******************

  '   NAME:  bwNetworkChecker_DoWork
  '   DESC:  Waits for the network and sends the queued mail.
  Private Sub bwNetworkChecker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwNetworkChecker.DoWork
    Dim thtoMailMessage As Chilkat.Email
    Do
      AppUtilities.WriteLog("", True, False)
      ' Polls every two minutes with no time limit, so the worker waits as long as the host does
      ' not answer.
      Do Until IsNetworkAvailable()
        System.Threading.Thread.Sleep(120000) ' 2 minutes
      Loop
      AppUtilities.WriteLog("", True, False)
      Dim emailMan As Chilkat.MailMan = AppUtilities.Get_New_Email_Client()
      Dim intCurrentIndex As String = String.Empty
      ' Runs until the database is empty, including e-mails queued during this pass.
      Do While EmailDatabase.FetchCount() > 0
        intCurrentIndex = EmailDatabase.LoadEmailXml()
        thtoMailMessage = EmailDatabase.LoadEmail(intCurrentIndex)
        If thtoMailMessage Is Nothing Then
          If intCurrentIndex = String.Empty Then Return
          EmailDatabase.DeleteEmail(intCurrentIndex)
          Continue Do
        End If
        thtoMailMessage.Body = thtoMailMessage.Body & ""
        If emailMan.SendEmail(thtoMailMessage) Then
          AppUtilities.WriteLog("" & thtoMailMessage.Subject, True, False)
          AppUtilities.System_File_Log_Append("", "" & thtoMailMessage.Body, 5)
          EmailDatabase.DeleteEmail(intCurrentIndex)
        ElseIf IsNetworkAvailable() Then
          AppUtilities.WriteLog("" & thtoMailMessage.Subject, True, False)
          AppUtilities.WriteLog("" & emailMan.LastErrorText.Trim(), True, False)
          AppUtilities.System_File_Log_Append("", "" & thtoMailMessage.Body, 205)
          ' Refused with the network up: the e-mail is logged above and dropped, so the e-mails
          ' behind it are still sent.
          EmailDatabase.DeleteEmail(intCurrentIndex)
        Else
          AppUtilities.WriteLog("Network connection lost after checking.", True, False)
          ' Jumps to the end of the outer Do, which loops back to wait for the network and creates
          ' a new client. The e-mail stays queued.
          GoTo LoopTop
        End If
        Application.DoEvents()
        System.Threading.Thread.Sleep(5000)
        Application.DoEvents()
      Loop
      ' Reached only when the queue is empty. LoopTop is reached only by the GoTo.
      e.Result = True
      Exit Do
LoopTop:
    Loop
  End Sub

  '   NAME:  bwNetworkChecker_RunWorkerCompleted
  '   DESC:  Logs when the bg task completes.
  Private Sub bwNetworkChecker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwNetworkChecker.RunWorkerCompleted
    AppUtilities.WriteLog("", True, False)
    If e.Error Is Nothing AndAlso CBool(e.Result) AndAlso EmailDatabase.FetchCount() > 0 Then
      StartWorker()
    End If
  End Sub

  '   NAME:  IsNetworkAvailable
  '   DESC:  Checks if network is 'up'
  Friend Function IsNetworkAvailable() As Boolean
    Dim strHostTarget As String
    Dim bNetworkAvailable As Boolean = False

    Try
      'Get domain out of website listing
      strHostTarget = AppUtilities.WebsiteAddress
      If strHostTarget.Contains("/") Then strHostTarget = strHostTarget.Remove(strHostTarget.LastIndexOf("/"))

      bNetworkAvailable = My.Computer.Network.Ping(strHostTarget)
    Catch
    End Try
    ' Any exception during the lookup or the ping leaves this False.
    Return bNetworkAvailable
  End Function


  '****************** End of Mail Man Send ******************

  '******************* End of Methods *******************
#End Region

End Module

''' <summary>
''' Closing by the user only hides this window, so one instance keeps the log between uses.
''' </summary>
Public NotInheritable Class LogForm

#Region "Member Variables"
  '***************** Start of Member Variables *****************

  Private mRefreshInvoker As MethodInvoker = New MethodInvoker(AddressOf UpdateLogText)

  '******************* End of Member Variables *****************
#End Region

#Region "Methods"
  '***************** Start of Methods *****************

  '   NAME:  New
  '   DESC:  initalizes form.
  Public Sub New()
    InitializeComponent()
    Text = ""
    Refresh()
  End Sub

  '   NAME:  LogForm_Load
  '   DESC:  Restores the form position and size
  Private Sub LogForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Try
      'Position form
      Me.Location = WindowLayout.LoadWindowPosition(Me.Name)

      Dim objSize As Object = PridaRix.modUserPreferences.GetPreference("" & Me.Name, Me.Size)

      If objSize IsNot Nothing Then
        Me.Size = CType(objSize, System.Drawing.Size)
      Else
        ' Nothing gives Size(0, 0), which MinimumSize raises to 400 x 400.
        Me.Size = Nothing
      End If
      ' Called directly because Resize may not fire when the size is unchanged.
      Resize_Window()
    Catch ex As Exception
      AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & ":  " & ex.Message, True, False)
    End Try

  End Sub


  '   NAME:  LogForm_Activated
  '   DESC:  Shows the status label when no update is running.
  Private Sub LogForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
    StatusLabel.Visible = Not AppUtilities.IsUpdating
  End Sub

  '   NAME:  LogForm_Closing
  '   DESC:  Hide the form
  Private Sub LogForm_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
    ' Only the position is saved here. The size is saved only by CloseButton.
    WindowLayout.SaveWindowPosition(Me.Name, Me.Location)
    'Prevents app from closing only form
    If e.CloseReason = CloseReason.UserClosing Then
      ' Only user closes are cancelled, so application shutdown still proceeds.
      Hide()
      e.Cancel = True
    End If
  End Sub

  '   NAME:  LogForm_VisibleChanged
  '   DESC:  Sets form text.
  Private Sub LogForm_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
    Try
      If Me.Visible Then
        ' Refilled from the buffer on every show, because CloseButton empties the text box after
        ' hiding.
        LogTextBox.Text = AppUtilities.LogBuffer.ToString
      End If
    Catch ex As Exception
      AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & ":  " & ex.Message, True, False)
    End Try

  End Sub

  '   NAME:  CopyButton_Click
  '   DESC:  Copies the log text to the clipboard
  Private Sub CopyButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyButton.Click
    Try
      Dim Handle As Integer = 0
      Dim strTextInsert As String = String.Empty
      ClipboardHelper.AccessClipboard(Handle, strTextInsert)
      ClipboardHelper.AccessClipboard(1, LogTextBox.Text)

      If AppUtilities.IsEnabled Then
        Dim emailAddress As String = ""
        ' The address is added only when the file exists and the user confirms. Otherwise the
        ' clipboard holds the plain log.
        If AppUtilities.ASC_Exchange_From_Email_Address.Length > 0 AndAlso System.IO.File.Exists(AppUtilities.ASC_Exchange_From_Email_Address) AndAlso AppUtilities.ConfirmYesNo("", "") Then
          emailAddress = AppUtilities.System_Get_Email_SendTo()
        End If
        If emailAddress.Length > 0 Then
          ClipboardHelper.AccessClipboard(0, String.Empty)
          ' Log text, CRLF, 80 dashes, CRLF, then the address.
          ClipboardHelper.AccessClipboard(1, LogTextBox.Text & vbCrLf & StrDup(80, "-") & vbCrLf & emailAddress)
        End If
      End If
    Catch ex As Exception
      AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & ":  " & ex.Message, True, False)
    End Try
  End Sub

  '   NAME:  ClearButton_Click
  '   DESC:  Clears the log.
  Private Sub ClearButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClearButton.Click
    Try
      ' The counter, the text box, the buffer and the session log are cleared together so they
      ' stay in step.
      AppUtilities.LogSequence = 0
      LogTextBox.Text = String.Empty
      ' The buffer is emptied in place rather than replaced.
      AppUtilities.LogBuffer.Remove(0, AppUtilities.LogBuffer.Length)
      AppUtilities.ClientSession.ClearLog()
    Catch ex As Exception
      AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & ":  " & ex.Message, True, False)
    End Try
  End Sub

  '   NAME:  CloseButton_Click
  '   DESC:  Saves size and position, then hides the form.
  Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
    Try
      'Set Size to cache
      PridaRix.modUserPreferences.SetPreference("" & Me.Name, Size, True)

      'Ensure form is in the proper place for next use
      WindowLayout.SaveWindowPosition(Me.Name, Location)
      Hide()
      LogTextBox.Clear()
    Catch ex As Exception
      AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & ":  " & ex.Message, True, False)
    End Try
  End Sub

  '   NAME:  RequestRefresh
  '   DESC:  Thread Safe request to refresh the textbox
  Public Sub RequestRefresh()
    ' Runs UpdateLogText on the UI thread without waiting. BeginInvoke throws if the form's handle
    ' has not been created.
    BeginInvoke(mRefreshInvoker)
  End Sub

  '   NAME:  UpdateLogText
  '   DESC:  Ouputs the log to the textbox
  Private Sub UpdateLogText()
    Try
      LogTextBox.Text = AppUtilities.LogBuffer.ToString
      LogTextBox.SelectionLength = 0
      LogTextBox.SelectionStart = LogTextBox.TextLength
      LogTextBox.ScrollToCaret()
      LogTextBox.Refresh()
      Application.DoEvents()
    Catch
    End Try
  End Sub

  '   NAME:  LogForm_Resize
  '   DESC:  Ensures size of screen is aligned and centered on resize.
  Private Sub LogForm_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
    Resize_Window()
  End Sub

  '   NAME:  Resize_Window
  '   DESC:  Resizes elements on screen to correct relationship to form
  Private Sub Resize_Window()
    ' With LogGroup.Left = 8 and Width = 574, the group is 550 wide and the text box 534.
    LogGroup.Width = Width - (LogGroup.Left * 3)
    LogTextBox.Width = LogGroup.Width - (LogGroup.Left * 2)
    CopyButton.Left = LogTextBox.Left + LogTextBox.Width - CopyButton.Width
    CloseButton.Left = CInt((Width / 2) - (CloseButton.Width / 2))
    ' The order matters: each line below uses the value set just above it. With Height 570,
    ' CloseButton.Top is 490, LogGroup.Height 458, ClearButton.Top 410, and LogTextBox.Height 378.
    CloseButton.Top = Height - LogGroup.Top - (CloseButton.Height * 2)
    LogGroup.Height = CloseButton.Top - CloseButton.Height
    ClearButton.Top = LogGroup.Top + LogGroup.Height - (ClearButton.Height * 2)
    CopyButton.Top = ClearButton.Top
    StatusLabel.Top = ClearButton.Top
    StatusLabel.Left = CloseButton.Left
    LogTextBox.Height = ClearButton.Top - ClearButton.Height
  End Sub

  '******************* End of Methods *******************
#End Region

End Class

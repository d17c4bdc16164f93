' The form deletes selected grid rows and handles its own closing, column filter toggles,
' navigation to a record, detail menu commands and help requests. ProcessSelectedRows walks the
' row indexes held in SelectedRows and asks GetRowStatus to confirm and delete each one. It then
' clears stored entries for deleted rows and rebinds the grid. The column toggles copy checkbox
' states into the Show flags, refresh the grid and rebuild the group box title, which turns red
' until HighlightTimer resets it. OnFormClosing and OpenSelectedRecord both copy the current row's
' values into AppUtilities shared fields before the form goes away.
Partial Public NotInheritable Class FontViewerForm
  Inherits System.Windows.Forms.Form

#Region "Private Vars"

  ''' <summary>
  ''' Bounds the loop in ProcessSelectedRows, so it must hold the number of valid entries in
  ''' SelectedRows before that call; at zero no row is processed, but the grid is still rebound.
  ''' </summary>
  Dim SelectedRowCount As Integer
  ''' <summary>
  ''' Started by UpdateGroupTitle and stopped by its own Tick handler, so each start fires once.
  ''' </summary>
  Private WithEvents HighlightTimer As Timer
#End Region 'Private Vars

#Region "Delete Call Details"
  ''' <summary>
  ''' Each entry advances the progress bar by one whether its row is deleted, failed or skipped, so
  ''' the bar moves SelectedRowCount steps when nothing throws.
  ''' </summary>
  Private Sub ProcessSelectedRows()


    Try

      Cursor.Current = Cursors.WaitCursor

      ' Walks the selection from the last entry to the first.
      For intCounter As Integer = SelectedRowCount - 1 To 0 Step -1
        Dim intRow As Integer = SelectedRows(intCounter)
        ' A Skipped row matches no case here and only moves the progress bar.
        Select Case GetRowStatus(intRow)
          Case RowStatus.Deleted
            ' Only rows that GetRowStatus reports as Deleted have their stored entry removed; a
            ' refused removal is logged and the loop goes on.
            If Not RecordStore.TryRemoveEntry(CStr(dtgrdView(intRow, KeyColumnIndex))) Then
              AppUtilities.WriteLog("Unable to clear the stored entry for " & dtgrdView(intRow, KeyColumnIndex), True, False)
            End If
          Case RowStatus.Failed
            AppUtilities.WriteLog("Failed To Delete Call Details For " & dtgrdView(intRow, KeyColumnIndex), True, False)
        End Select

        tbrProcessCSV.Value += 1
        Me.tbrProcessCSV.Refresh()
      Next


    Catch ex As Exception
      AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " : " & ex.Message, True, False)
    End Try

    ' Runs even when the loop above stopped on an exception, so rows handled before the error
    ' still show up after the rebind.
    Try

      NeedsRebind = True

      RefreshGrid()

      AppUtilities.ApplyPendingActions(True, False, False, False)
    Catch ex As Exception
      AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " : " & ex.Message, True, False)
    End Try


    ' Placed after both Try blocks, so the cursor is restored whether or not either block failed.
    Cursor.Current = Cursors.Default
  End Sub

  ''' <summary>
  ''' Returns Skipped when the key cell cannot be read or the user declines, Failed when the delete
  ''' call returns 3 or throws, and Deleted otherwise.
  ''' </summary>
  Private Function GetRowStatus(ByVal intRow As Integer) As RowStatus

    Dim strIid As String
    Dim intLinked As Integer
    Dim str_ As String

    Try
      Try
        strIid = CStr(dtgrdView(intRow, KeyColumnIndex))
      Catch ex As Exception
        Return RowStatus.Skipped
      End Try

      intLinked = DateChecker.CountLinkedRecords(strIid)
      ' When SkipDeleteConfirmation is set, the delete goes ahead with no prompt.
      If Not AppUtilities.SkipDeleteConfirmation Then

        str_ = String.Empty

        ' The linked count picks the wording; with four linked records, NumberToText supplies the
        ' count text, which appears twice in the prompt.
        Select Case intLinked
          Case 0
            str_ = dtgrdView(intRow, TitleColumnIndex) & " (ID " & dtgrdView(intRow, KeyColumnIndex) & ") has no linked records." & vbCrLf & "Do you want to delete it?"
          Case 1
            str_ = "Deleting " & dtgrdView(intRow, TitleColumnIndex) & " (ID " & dtgrdView(intRow, KeyColumnIndex) & ")" & vbCrLf & "will also remove one linked record." & vbCrLf & "Do you want to continue?"
          Case Is > 1
            Dim strCount As String = AppUtilities.NumberToText(intLinked, True)
            str_ = "There are " & strCount & " records linked to " & dtgrdView(intRow, TitleColumnIndex) & " (ID " & dtgrdView(intRow, KeyColumnIndex) & ")" & vbCrLf & "Deleting it will also remove those records." & vbCrLf & "Are you sure you want to delete all " & strCount & " records?"
        End Select

        If Not AppUtilities.ConfirmYesNo(str_, "Confirm Delete") Then
          Return RowStatus.Skipped
        End If
      End If

      Cursor.Current = Cursors.WaitCursor
      Try
        ' Only a return value of 3 counts as failure; any other value falls through to Deleted.
        If DateChecker.DeleteRecord(CStr(dtgrdView(intRow, KeyColumnIndex))) = 3 Then
          AppUtilities.WriteLog("Error deleting Call Details.", True, False)
          Return RowStatus.Failed
        End If
      Catch ex As Exception
        AppUtilities.WriteLog("Error deleting Call Details. " & ex.Message, True, False)
        Return RowStatus.Failed
      End Try

      ' On the Failed returns above, the wait cursor stays on until ProcessSelectedRows restores
      ' it at the end.
      Cursor.Current = Cursors.Default
      Return RowStatus.Deleted
    Catch ex As Exception
      AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " : " & ex.Message, True, False)
      Cursor.Current = Cursors.Default
      Return RowStatus.Failed
    End Try


  End Function ' GetRowStatus(ByVal intRow As Integer) As RowStatus

#End Region 'Delete Call Details

#Region "Form Events"
  ''' <summary>
  ''' Saves preferences, writes four saved values back when a restore is pending, passes the current
  ''' key on when requested, and releases the grid's data objects.
  ''' </summary>
  Private Sub OnFormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
    Try

      Me.SavePreferences()

      If _pendingRestore Then
        PridaRix.modUserPreferences.SetPreference("DelGrid", _savedOptionOne, True)
        PridaRix.modUserPreferences.SetPreference("DGEdit", _savedOptionTwo, True)
        PridaRix.modUserPreferences.SetPreference("DetailedView", _savedOptionThree, True)
        PridaRix.modUserPreferences.SetPreference("OtherColumns", _savedOptionFour, True)
      End If

      ' The request flag is cleared before the current row's key is copied into StatusText, so it
      ' is honoured once per request.
      If AppUtilities.SelectionRequested Then
        AppUtilities.SelectionRequested = False
        Dim index As Integer = Me.dtgrdView.CurrentRowIndex
        AppUtilities.StatusText = CStr(Me.dtgrdView(index, KeyColumnIndex))
      End If

      ' bcg is set only when an ActiveCallForm exists and its kaf is False; the empty Then branch
      ' does nothing.
      If AppUtilities.AutomationFactory.ActiveCallForm Is Nothing OrElse AppUtilities.AutomationFactory.ActiveCallForm.kaf Then Else AppUtilities.AutomationFactory.ActiveCallForm.bcg = True

      'Releasing Datagrid Data to allow for access to database by other connections
      RecordSet.Dispose()
      Adapter.Dispose()
      Connection.Dispose()

      ' A failure reading the current row here is swallowed, so the picture box is still cleared.
      Try
        If AppUtilities.blnGetNewSwap Then
          AppUtilities.blnGetNewSwap = False
          Dim index As Integer = Me.dtgrdView.CurrentRowIndex
          AppUtilities.strUserSelectionifNewSwap = CStr(Me.dtgrdView(index, KeyColumnIndex))
        End If

      Catch ex As Exception
      End Try

      Me.PictureBox1.Image = Nothing

    Catch ex As Exception
      AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " : " & ex.Message, True, False)
    End Try
    ' Placed outside the Try, so the flag is cleared even after a logged error.
    AppUtilities.bolFormClosing = False
  End Sub 'OnFormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)



  Private Sub OnToggleFilterClicked(ByVal sender As System.Object, ByVal e As System.EventArgs)

    ' The sender's Checked state is flipped through late binding, and DoEvents lets pending
    ' messages run before the four checkbox states are read.
    sender.Checked = Not sender.Checked
    System.Windows.Forms.Application.DoEvents()

    ShowCodes = chkShowCodes.Checked
    ShowDates = chkShowDates.Checked
    ShowStatus = chkShowStatus.Checked
    ShowNotes = chkShowNotes.Checked
    RefreshGrid()


    UpdateGroupTitle()
  End Sub 'OnToggleFilterClicked(ByVal sender As System.Object, ByVal e As System.EventArgs)


  ''' <summary>
  ''' builds the group box title from the hidden columns and shows it in red while any columns are hidden
  ''' </summary>
  ''' <remarks></remarks>
  Private Sub UpdateGroupTitle()

    ' The full title is used only when all four flags are True; otherwise each hidden column adds
    ' its name and a trailing comma.
    If ShowCodes AndAlso ShowDates AndAlso ShowStatus AndAlso ShowNotes Then
      GroupBox2.Text = "View Details: All Columns"
    Else

      GroupBox2.Text = "View Details:"

      If Not ShowNotes Then
        With GroupBox2
          .Text = .Text & " Notes,"
        End With
      End If

      If Not ShowCodes Then
        With GroupBox2
          .Text = .Text & " Codes,"
        End With
      End If

      If Not ShowDates Then
        With GroupBox2
          .Text = .Text & " Dates,"
        End With
      End If

      If Not ShowStatus Then
        With GroupBox2
          .Text = .Text & " Status,"
        End With
      End If

      GroupBox2.Text = GroupBox2.Text.Trim
      ' Strips the trailing comma left by the last hidden column.
      GroupBox2.Text = GroupBox2.Text.Trim(",")


      ' With Notes and Dates hidden, "View Details: Notes, Dates" becomes "View Details: Notes and
      ' Dates". With only one hidden column no comma is left, LastIndexOf returns -1, and nothing
      ' is replaced.
      Dim lastIndexOfCom As Integer = GroupBox2.Text.LastIndexOf(",")
      If lastIndexOfCom > 1 Then
        GroupBox2.Text = GroupBox2.Text.Remove(lastIndexOfCom, 1)
        GroupBox2.Text = GroupBox2.Text.Insert(lastIndexOfCom, " and")
      End If

      With GroupBox2
        .Text = .Text & " Hidden"
      End With

    End If

    System.Windows.Forms.Application.DoEvents()


    ' The check boxes are set to black so that only the group title shows red.
    If GroupBox2.Text <> "View Details: All Columns" Then


      GroupBox2.ForeColor = Color.Red


      For Each frmItem As Object In GroupBox2.Controls

        If frmItem.GetType.ToString = "System.Windows.Forms.CheckBox" Then frmItem.ForeColor = System.Drawing.Color.Black
      Next

      ' 5000 ms: the red title lasts five seconds before the Tick handler turns it black.
      HighlightTimer.Interval = 5000
      HighlightTimer.Start()
    End If

  End Sub 'UpdateGroupTitle()


  Private Sub OnHighlightTimerTick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HighlightTimer.Tick

    Me.HighlightTimer.Stop()

    Me.GroupBox2.ForeColor = System.Drawing.Color.Black

  End Sub 'OnHighlightTimerTick(ByVal sender As System.Object, ByVal e As System.EventArgs)

  Private Sub OnGridNavigate(ByVal sender As System.Object, ByVal e As System.EventArgs)
    OpenSelectedRecord()
  End Sub 'OnGridNavigate(ByVal sender As System.Object, ByVal e As System.EventArgs)

  ''' <summary>
  ''' Hides the form, fetches the record keyed by column 3 of the current row, copies its fields
  ''' into AppUtilities, then disposes the grid and closes the form.
  ''' </summary>
  Private Sub OpenSelectedRecord()

    Try

      Me.Hide()

      Dim intRow As Integer = dtgrdView.CurrentRowIndex

      Dim grdSelectedRow As AppUtilities.ChannelRecord = RecordStore.FetchRecord(CStr(dtgrdView(intRow, 3)))

      AppUtilities.glmForm = grdSelectedRow.DisplayName

      ' True when either Prefix or Suffix is non-empty; for example, Prefix "" with Suffix "x"
      ' gives True.
      AppUtilities.glViewDefined = grdSelectedRow.Prefix.Length > 0 OrElse grdSelectedRow.Suffix.Length > 0
      AppUtilities.StatusText = grdSelectedRow.Prefix & grdSelectedRow.Body & grdSelectedRow.Suffix
      AppUtilities.gllblBodyId = CStr(dtgrdView(intRow, TitleColumnIndex))

      If AppUtilities.AutomationFactory.ActiveCallForm Is Nothing OrElse AppUtilities.AutomationFactory.ActiveCallForm.kaf Then Else AppUtilities.AutomationFactory.ActiveCallForm.bcg = True


    Catch ex As Exception
      ' Errors raised from a method named Show are not logged.
      If ex.TargetSite.Name <> "Show" Then
        AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " : " & ex.Message, True, False)
      End If
    End Try

    ' Runs even if the block above failed, so the form is always closed; any error here is
    ' swallowed.
    Try
      dtgrdView.Dispose()
      Me.Close()

      If AppUtilities.AutomationFactory.ActiveCallForm Is Nothing OrElse AppUtilities.AutomationFactory.ActiveCallForm.kaf Then Else AppUtilities.AutomationFactory.ActiveCallForm.bcg()

      AppUtilities.ClientSession.ResumeSession()
    Catch
    End Try

  End Sub 'OpenSelectedRecord()

  Private Sub OnMenuItemClicked(ByVal sender As System.Object, ByVal e As System.EventArgs)

    HandleMenuCommand(sender.Name)
  End Sub 'OnMenuItemClicked(ByVal sender As System.Object, ByVal e As System.EventArgs)

  ''' <summary>
  ''' Both detail fields are cleared first, so at most one is set. btnIdDetail takes column 0 with
  ''' "#" removed, so "#12" gives "12". btnKeyDetail takes column 3, and any other name leaves both
  ''' fields empty.
  ''' </summary>
  Private Sub HandleMenuCommand(ByVal DetViewName As String)
    Try

      If AppUtilities.AutomationFactory.DetailsForm Is Nothing OrElse AppUtilities.AutomationFactory.DetailsForm.kcb Then Else AppUtilities.AutomationFactory.DetailsForm.bcg()

      Try
        AppUtilities.DetailItemId = String.Empty
        AppUtilities.DetailRecordKey = String.Empty
        If DetViewName = "btnIdDetail" Then
          AppUtilities.DetailItemId = Me.dtgrdView(Me.dtgrdView.CurrentRowIndex, 0).Replace("#", "")
        End If
        If DetViewName = "btnKeyDetail" Then
          AppUtilities.DetailRecordKey = CStr(Me.dtgrdView(Me.dtgrdView.CurrentRowIndex, 3))
        End If
      Catch bogus As Exception
      End Try


      ' A new MainForm3 replaces the details form when none exists or its kcb is True.
      If AppUtilities.AutomationFactory.DetailsForm Is Nothing OrElse AppUtilities.AutomationFactory.DetailsForm.kcb Then
        AppUtilities.AutomationFactory.DetailsForm = Nothing
        AppUtilities.AutomationFactory.DetailsForm = New MainForm3
      End If

      ' Both branches call bcg; only the False branch also runs ApplyPendingActions.
      If AppUtilities.AutomationFactory.DetailsForm.jfn() Then
        AppUtilities.AutomationFactory.DetailsForm.bcg()
      Else
        AppUtilities.AutomationFactory.DetailsForm.bcg()
        AppUtilities.ApplyPendingActions(False, True, False, False)
      End If

    Catch ex As Exception
      AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " : " & ex.Message, True, False)
    End Try

  End Sub 'HandleMenuCommand(ByVal DetViewName As String)

  ''' <summary>
  ''' Counts selected grid rows up to the row count of the first table; on any error the partial
  ''' count is discarded and 0 is returned.
  ''' </summary>
  Private Function CountSelectedRows() As Integer
    Dim TotalRowsSelected As Integer = 0
    Try
      For intCounter As Integer = 0 To RecordSet.Tables(0).Rows.Count - 1
        If dtgrdView.IsSelected(intCounter) Then TotalRowsSelected += 1
      Next ' intCounter
    Catch ex As Exception
      AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " : " & ex.Message, True, False)
      TotalRowsSelected = 0
    End Try

    Return TotalRowsSelected
  End Function 'CountSelectedRows() As Integer

#End Region 'Form Events
  ''' <summary>
  ''' The help file is shown only when DownloadUpdateIfConfirmed returns True; any exception is
  ''' logged and version info is shown instead.
  ''' </summary>
  Private Sub OnHelpRequested(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Try

      If AppUtilities.DownloadUpdateIfConfirmed() Then
        HelpProvider1.HelpNamespace = AppUtilities.LocalFilePath
        Dim strCsPath As String = HelpProvider1.HelpNamespace
        System.Windows.Forms.Help.ShowHelp(Me, strCsPath)
      End If

    Catch ex As Exception
      AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " : " & ex.Message, True, False)
      AppUtilities.ShowVersionInfo()
      Exit Sub
    End Try
  End Sub 'OnHelpRequested(ByVal sender As System.Object, ByVal e As System.EventArgs)
  ''' <summary>
  ''' Same flow as OnHelpRequested, but the help opens on the Find page with an empty keyword.
  ''' </summary>
  Private Sub OnHelpTopicRequested(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Try

      If AppUtilities.DownloadUpdateIfConfirmed() Then
        HelpProvider1.HelpNamespace = AppUtilities.LocalFilePath
        Dim strCsPath As String = HelpProvider1.HelpNamespace
        System.Windows.Forms.Help.ShowHelp(Me, strCsPath, Windows.Forms.HelpNavigator.Find, String.Empty)
      End If

    Catch ex As Exception
      AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " : " & ex.Message, True, False)
      AppUtilities.ShowVersionInfo()
      Exit Sub
    End Try
  End Sub 'OnHelpTopicRequested(ByVal sender As System.Object, ByVal e As System.EventArgs)
End Class 'FontViewerForm

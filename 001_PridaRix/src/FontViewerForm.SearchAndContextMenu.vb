' Runs a search box with grey placeholder text above a data grid, and drives the grid's context
' menu and row actions. The box starts in a non-editing state. The first printable keystroke
' replaces the placeholder, sets _isEditing and calls FinishEditing, which refreshes the grid;
' ResetEditor puts the placeholder back and clears the flag. Menu labels and enabled states come
' from the cells of the current grid row, while the shared _copyText and _contextMenuLabel fields
' feed the copy entries. Dialogs and row edits report back by refreshing the grid directly,
' through RefreshAsync, or through a delegate posted by QueueRefresh.
Partial Public NotInheritable Class FontViewerForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Delegate that QueueRefresh posts to the form's thread.
    ''' </summary>
    Dim _refreshInvoker As MethodInvoker
    ''' <summary>
    ''' True once the user has typed over the placeholder. While it is False, the mouse and key
    ''' handlers keep the caret at the start and block deletion, so the placeholder stays whole.
    ''' </summary>
    Dim _isEditing As Boolean
    Dim _contextMenuLabel As String
    ''' <summary>
    ''' Text sent to the clipboard. When it is empty, context menu items 6 and 7 are hidden.
    ''' </summary>
    Dim _copyText As String

    Private Sub CommitCurrentCell()
        ' Saves the earlier busy flag so the Finally block restores it rather than forcing False,
        ' which keeps any outer busy state intact.
        Dim wasBusy As Boolean = AppUtilities.IsBusy
        Try
            AppUtilities.IsBusy = True
            AppUtilities.StatusText2 = "ACCOUNTSEARCH"

            ' Passes the key and title cells of the current row. If there is no current row, or
            ' the call fails, control lands in the Catch and the error is only logged.
            ConfigGuard.EmailInquiry(Me.DataGrid1(Me.DataGrid1.CurrentRowIndex, KeyColumnIndex), Me.DataGrid1(Me.DataGrid1.CurrentRowIndex, TitleColumnIndex))

        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " " & ex.Message, True, False)
        Finally
            AppUtilities.IsBusy = wasBusy
        End Try
    End Sub
    Private Sub OpenDetailsDialog(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AppUtilities.CurrentScreen = "USERPREFERENCES"
        ' The dialog stays on the shared factory while it is open, then is disposed and cleared so
        ' that no closed form stays referenced.
        AppUtilities.AutomationFactory.ActiveDialog = New ColorOptionsForm()
        AppUtilities.AutomationFactory.ActiveDialog.ShowDialog()
        AppUtilities.AutomationFactory.ActiveDialog.Dispose()
        AppUtilities.AutomationFactory.ActiveDialog = Nothing

    End Sub


    Public Sub QueueRefresh()
        ' BeginInvoke queues the delegate on the form's thread and returns at once, so callers do
        ' not wait for the refresh.
        Me.BeginInvoke(_refreshInvoker)
    End Sub

    Private Sub ResetEditor()
        Try
            _isEditing = False
            ' Because _isEditing is now False, OnEditorKeyPress replaces this text with the first
            ' printable character the user types.
            SearchText1.Text = "CUSTOMERNAME..Search"
            SearchText1.SelectionLength = 0
            SearchText1.SelectionStart = 0
            SearchText1.ScrollToCaret()
            SearchText1.ForeColor = Color.Gray
            SearchText1.Focus()
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " " & ex.Message, True, False)
        End Try
    End Sub

    Private Sub ReloadGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' A default DataGridCell is row 0, column 0, so the selection moves to the top of the
            ' grid before it is reloaded.
            Me.DataGrid1.CurrentCell = New DataGridCell()
            Me.SearchText1.ForeColor = Color.Gray
            ' The box is emptied before RefreshGrid runs, and ResetEditor restores the placeholder
            ' afterwards.
            Me.SearchText1.Text = String.Empty
            RefreshGrid()
            ' DoEvents lets pending messages run so that Refresh paints the reloaded grid.
            System.Windows.Forms.Application.DoEvents()
            Me.Refresh()
            ResetEditor()
        Catch
        End Try
    End Sub

    Private Sub OnEditorMouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' While the placeholder shows, a click cannot place the caret inside it; the caret goes
        ' back to position 0.
        If Not _isEditing Then
            Me.SearchText1.SelectionLength = 0
            Me.SearchText1.SelectionStart = 0
            Me.SearchText1.ScrollToCaret()
            Me.SearchText1.Focus()
        End If
    End Sub

    Private Sub OnEditorKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If Not _isEditing Then
            ' Delete and Backspace are swallowed while the placeholder shows, so it cannot be
            ' partly erased.
            If e.KeyCode.Equals(Keys.Delete) Or e.KeyCode.Equals(Keys.Back) Then

                e.Handled = True
            End If
        End If
    End Sub


    Private Sub OnEditorKeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Not _isEditing Then
            ' Control characters and the period (code 46) do not start editing. Typing 'a'
            ' replaces the whole placeholder with "a" in black and places the caret after it at
            ' position 1.
            If Not (Char.IsControl(e.KeyChar) Or Asc(e.KeyChar) = 46) Then
                Me.SearchText1.ForeColor = Color.Black
                Me.SearchText1.Text = e.KeyChar
                Me.SearchText1.SelectionLength = 0
                Me.SearchText1.SelectionStart = 1
                Me.SearchText1.ScrollToCaret()
                ' Marking the key handled stops the TextBox from inserting the same character a
                ' second time.
                e.Handled = True
                _isEditing = True

                ' The grid is refreshed right after the first character, so the search starts as
                ' soon as editing begins.
                FinishEditing()

            End If
        End If

    End Sub

    Private Sub OnEditorLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Leaving the box refreshes the grid only when editing has started.
        FinishEditing()
    End Sub
    Private Sub FinishEditing()
        If _isEditing Then

            Me.DataGrid1.CurrentCell = New DataGridCell()
            RefreshGrid()
            System.Windows.Forms.Application.DoEvents()
            Me.Refresh()
            ' If the box is empty after the refresh, the placeholder returns and editing ends.
            If SearchText1.Text.Length = 0 Then
                ResetEditor()
            End If
            SearchText1.Focus()

        End If


    End Sub
    Private Sub UpdateContextMenu()
        Try
            ' True when the key cell names a call, SMS or email entry. Stamping is disabled for
            ' such rows.
            Dim lit As Boolean = False

            Me.StampMenuItem.Text = "STAMPED EVIDENCE"
            Me.StampMenuItem.Enabled = True
            ' With no current row, the label becomes "STAMPED EVIDENCE not selected" and the item
            ' is disabled. mi and pr refer to the same item.
            If Me.DataGrid1.CurrentRowIndex < 0 Then
                Dim mi As MenuItem = Me.StampMenuItem
                Dim pr As MenuItem = mi
                mi.Text = pr.Text & " not selected"
                Me.StampMenuItem.Enabled = False
            Else


                If AppUtilities.ActiveAccount.Length = 0 Then
                    Me.StampMenuItem.Enabled = False
                Else

                    Dim df As String = String.Empty
                    Try

                        ' If the cell cannot be read, the result is an empty string. That matches
                        ' none of the values below, so stamping stays enabled.
                        df = Me.DataGrid1(Me.DataGrid1.CurrentRowIndex, Me.KeyColumnIndex).ToString.Trim

                    Catch ex As Exception

                        df = String.Empty
                    End Try

                    ' The first five values must match exactly, but the email values ignore case.
                    ' "email sent" matches, while "incoming" does not.
                    lit = (df = "Incoming" _
                                   OrElse df = "Outgoing" _
                                   OrElse df = "Internal Call" _
                                   OrElse df = "SMS Sent" _
                                   OrElse df = "SMS Received" _
                                   OrElse df.ToUpper = "EMAIL RECEIVED" OrElse df.ToUpper = "EMAIL SENT")
                    Me.StampMenuItem.Enabled = Not lit

                End If
            End If


        Catch
        End Try

        Try
            ' Items 6 to 8 are updated by position, so these indexes must follow the menu's item
            ' order.
            Me._gridContextMenu.Items.Item(6).Visible = Me._copyText.Length > 0
            Me._gridContextMenu.Items.Item(7).Visible = Me._copyText.Length > 0
            Me._gridContextMenu.Items.Item(6).Text = Me._contextMenuLabel
            Me._gridContextMenu.Items.Item(8).Text = Me.StampMenuItem.Text
            Me._gridContextMenu.Items.Item(8).Enabled = Me.StampMenuItem.Enabled
            System.Windows.Forms.Application.DoEvents()
            ' The stamp item, items 7 and 8 and the separator are then hidden, whatever state was
            ' computed above.
            Me.StampMenuItem.Visible = False
            Me._gridContextMenu.Items.Item(8).Visible = False
            Me._gridContextMenu.Items.Item(7).Visible = False
            Me.StampSeparator.Visible = False
        Catch
        End Try
    End Sub

    Private Sub CopyTextToClipboard()
        ' Clipboard.SetText rejects an empty string, so this relies on _copyText being non-empty,
        ' as it is whenever item 6 is shown.
        Clipboard.SetText(Me._copyText)
    End Sub
    Private Sub UpdateDetailLabels(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
            If Me.DataGrid1.CurrentRowIndex >= 0 Then

                ' Column 3 feeds the send-mail label, so a value X gives "Send mail to X (yea)".
                ' Column 0 feeds the folder label. An empty cell hides the matching item.
                If Me.DataGrid1(Me.DataGrid1.CurrentRowIndex, 3).text.Length > 0 Then
                    Me.SendMailMenuItem.Text = "Send mail to " & Me.DataGrid1(Me.DataGrid1.CurrentRowIndex, 3).text & " (yea)"
                    Me.SendMailMenuItem.Visible = True
                Else
                    Me.SendMailMenuItem.Visible = False
                End If

                If Me.DataGrid1(Me.DataGrid1.CurrentRowIndex, 0).text.Length > 0 Then
                    Me.ShowFolderMenuItem.Text = "Show " & Me.DataGrid1(Me.DataGrid1.CurrentRowIndex, 0).text & " items in folder"
                    Me.ShowFolderMenuItem.Visible = True
                Else
                    Me.ShowFolderMenuItem.Visible = False
                End If


            Else
                Me.SendMailMenuItem.Visible = False
                Me.ShowFolderMenuItem.Visible = False
            End If

        Catch ex As Exception
            ' Any failure while reading cells hides both items.
            Me.SendMailMenuItem.Visible = False
            Me.ShowFolderMenuItem.Visible = False
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first checked option in this order. When none of the first three is checked, it
    ''' returns COMPANYCONTACT without testing that option.
    ''' </summary>
    Private Function GetCheckedModeName() As String
        If Me.CustomerNameOption.Checked Then Return "CUSTOMERNAME"
        If Me.AccountNumberOption.Checked Then Return "ACCOUNTNUMBER"
        If Me.CompanyNameOption.Checked Then Return "COMPANYNAME"
        Return "COMPANYCONTACT"

    End Function

    Private Sub RenameSelectedItem(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim bl As Boolean = False
            ' Column 3 holds the current address, and column 0 holds the value the new address is
            ' compared with.
            Dim mailaddresscurr As String = Me.DataGrid1(Me.DataGrid1.CurrentRowIndex, 3)
            If (MsgBox("Replace email address " & mailaddresscurr, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "CONFIRM") <> MsgBoxResult.Yes) Then Exit Sub
            Dim mailaddrnew As String = LookupHelper.LookupValue(mailaddresscurr)
            ' An empty lookup result counts as an invalid address.
            If mailaddrnew = String.Empty Then
                MsgBox("Invalid email address." & vbNewLine & "Please try again", MsgBoxStyle.OkOnly, "ERROR")
            Else
                Dim comppartycurr As String = Me.DataGrid1(Me.DataGrid1.CurrentRowIndex, 0)
                If mailaddrnew = comppartycurr Then
                    MsgBox("New email address cannot be the same as current address." & vbNewLine & "Please try again", MsgBoxStyle.OkOnly, "ERROR")
                Else
                    If MsgBox("Replace email address " & mailaddrnew & vbNewLine & " with " & comppartycurr & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "ERROR") = MsgBoxResult.Yes Then
                        RecordStore.UpdateDescription(mailaddresscurr, mailaddrnew)
                        bl = True
                    End If
                End If
            End If


            ' This check runs whether or not a replacement happened, even after the
            ' invalid-address message. A reference count above LimitThreshold offers to change the
            ' record type.
            If LookupHelper.LookupInt(mailaddresscurr) > AppUtilities.LimitThreshold Then
                If RecordStore.FetchRecord(mailaddresscurr).RecordType <> "COMPANYNAME" Then
                    If MsgBox("Address is referenced " & AppUtilities.LimitThreshold & " times. Change Ranked Individual to Supplier?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "INFORMATION") = MsgBoxResult.Yes Then
                        RecordStore.UpdateTitle(mailaddresscurr, "COMPANYNAME")

                        bl = True
                    End If
                End If
            End If


            ' bl is set by either change, so the grid is refreshed at most once.
            If bl Then RefreshAsync()
        Catch
        End Try


    End Sub
    ''' <summary>
    ''' Reverse of GetCheckedModeName. A name outside the four cases leaves every option unchanged.
    ''' </summary>
    Private Sub SetCheckedMode(ByVal chk As String)
        Select Case chk
            Case "CUSTOMERNAME"
                Me.CustomerNameOption.Checked = True

            Case "ACCOUNTNUMBER"
                Me.AccountNumberOption.Checked = True

            Case "COMPANYNAME"
                Me.CompanyNameOption.Checked = True

            Case "COMPANYCONTACT"
                Me.CompanyContactOption.Checked = True
        End Select
    End Sub
    Private Sub OpenManageDialog(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' ShowDialog blocks until the dialog closes; only then are preferences reloaded and the
        ' grid refreshed.
        Dim frmr As New ContactsExportForm()

        frmr.ShowDialog()

        AppUtilities.ClientSession.LoadPreferences()
        RefreshGrid()

    End Sub


End Class

Partial NotInheritable Class FontViewerForm
	Inherits System.Windows.Forms.Form

	Private ConnectionString As String
	Private BaseQuery As String
	Private QuerySuffix As String
	Private RecordSet As DataSet
	Private Connection As OleDb.OleDbConnection
	Private Adapter As OleDb.OleDbDataAdapter
	Private TitleColumnIndex As Int32
	Private CodeColumnIndex As Int32
	Private AuthorColumnIndex As Int32
	Private DateColumnIndex As Int32
	Private StatusColumnIndex As Int32
	Private NoteColumnIndex As Int32
	Private TagColumnIndex As Int32
	Private NeedsRebind As Boolean
	Private View As DataView
	Private RowManager As CurrencyManager
	Private SelectedCount As Integer
	Private MaxSelection As Integer
	Private SelectedRows() As Integer
	Private Sub RefreshGrid()
		Static PendingRowIndex As Integer = 0
		Try
			PendingRowIndex = DataGrid1.CurrentRowIndex
			ConnectionString = AppUtilities.ConnectionPrefix + AppUtilities.DatabasePath
			If (Not Connection Is Nothing) Then Connection = Nothing
			Connection = New OleDb.OleDbConnection(ConnectionString)
			If (Not Adapter Is Nothing) Then Adapter = Nothing
			Dim ds As String = BaseQuery
			If (SearchTextBox.Text <> StringDecoder.Decode(-98537709)) AndAlso (SearchTextBox.Text.Length > 0) Then
				ds = ds + StringDecoder.Decode(-98537668) + SearchTextBox.Text.Replace(StringDecoder.Decode(-98507294), StringDecoder.Decode(-98537509)) + StringDecoder.Decode(-98537524) _
					+ SearchTextBox.Text.Replace(StringDecoder.Decode(-98507294), StringDecoder.Decode(-98537509)) + StringDecoder.Decode(-98537580)
			End If
			If (ds.Contains(StringDecoder.Decode(-98537576))) Then
				ds = ds + StringDecoder.Decode(-98537588)
			Else
				ds = ds + StringDecoder.Decode(-98537857)
			End If
			If ShowCodes = False Then ds = ds.Replace(StringDecoder.Decode(-98523880), StringDecoder.Decode(-98537944))
			If ShowDates = False Then ds = ds.Replace(StringDecoder.Decode(-98538964), StringDecoder.Decode(-98537775))
			If ShowStatus = False Then ds = ds.Replace(StringDecoder.Decode(-98504271), StringDecoder.Decode(-98537766))
			If ShowNotes = False Then ds = ds.Replace(StringDecoder.Decode(-98538996), StringDecoder.Decode(-98537789))
			ds = ds + QuerySuffix
			Adapter = New OleDb.OleDbDataAdapter(ds, Connection)
			If (Not RecordSet Is Nothing) Then RecordSet.Dispose()
			RecordSet = New DataSet()
			Adapter.Fill(RecordSet, StringDecoder.Decode(-98541086))

			Dim dgtc1 As New DataGridTextBoxColumn
			With dgtc1
				.MappingName = StringDecoder.Decode(-98537740)
				.HeaderText = StringDecoder.Decode(-98537760)
				.Width = FirstColumnWidth
				.NullText = String.Empty
				.ReadOnly = False
			End With

			Dim dgtc2 As New DataGridTextBoxColumn
			With dgtc2
				.MappingName = StringDecoder.Decode(-98537837)
				.NullText = String.Empty
				.ReadOnly = True
				If ViewMode = StringDecoder.Decode(-98539351) Then
					.Width = SecondColumnWidth
					.HeaderText = StringDecoder.Decode(-98537842)
				Else
					.Width = 0
				End If
			End With

			Dim dgtc3 As New DataGridTextBoxColumn
			With dgtc3
				.MappingName = StringDecoder.Decode(-98537798)
				.HeaderText = StringDecoder.Decode(-98538160)
				.Width = ThirdColumnWidth
				.NullText = String.Empty
				.ReadOnly = False
				.Alignment = HorizontalAlignment.Right
			End With

			Dim dgtc4 As New DataGridTextBoxColumn
			With dgtc4
				.MappingName = StringDecoder.Decode(-98538163)
				.NullText = String.Empty
				.ReadOnly = True
				If ViewMode = StringDecoder.Decode(-98539351) Then
					.Width = FourthColumnWidth
					.HeaderText = StringDecoder.Decode(-98538137)
				Else
					.Width = 0
				End If
				.Alignment = HorizontalAlignment.Right
			End With

			Dim dgtc5 As New DataGridTextBoxColumn
			With dgtc5
				.MappingName = StringDecoder.Decode(-98538211)
				.HeaderText = StringDecoder.Decode(-98538894)
				.Width = FifthColumnWidth
				.NullText = String.Empty
				.ReadOnly = False
				.Alignment = HorizontalAlignment.Right
			End With

			Dim dgbc1 As New DataGridBoolColumn
			With dgbc1
				.MappingName = StringDecoder.Decode(-98538226)
				If ViewMode = StringDecoder.Decode(-98539351) Then
					.Width = SixthColumnWidth
					.HeaderText = StringDecoder.Decode(-98504214)
				Else
					.Width = 0
				End If
				.NullText = String.Empty
				.ReadOnly = False
				.Alignment = HorizontalAlignment.Center
			End With

			Dim dgtc6 As New DataGridTextBoxColumn
			With dgtc6
				.MappingName = StringDecoder.Decode(-98538180)
				.Width = 85
				If ViewMode = StringDecoder.Decode(-98539351) Then
					.Width = SeventhColumnWidth
					.HeaderText = StringDecoder.Decode(-98538205)
				Else
					.Width = 0
				End If
				.NullText = String.Empty
				.ReadOnly = False
			End With

			Dim dgbc2 As New DataGridBoolColumn
			With dgbc2
				.MappingName = StringDecoder.Decode(-98538029)
				If ViewMode = StringDecoder.Decode(-98539351) Then
					.Width = EighthColumnWidth
					.HeaderText = StringDecoder.Decode(-98537993)
				Else
					.Width = 0
				End If
				.NullText = String.Empty
				.ReadOnly = True
				.Alignment = HorizontalAlignment.Center
			End With

			Dim dgtc7 As New DataGridTextBoxColumn
			With dgtc7
				.MappingName = StringDecoder.Decode(-98538090)
				.Width = 0
				.NullText = String.Empty
				.ReadOnly = True
				.Alignment = HorizontalAlignment.Center
			End With

			Dim dgts1 As New DataGridTableStyle
			dgts1.MappingName = StringDecoder.Decode(-98541086)
			With dgts1
				.GridColumnStyles.Add(dgtc1)
				.GridColumnStyles.Add(dgtc2)
				.GridColumnStyles.Add(dgtc3)
				.GridColumnStyles.Add(dgtc4)
				.GridColumnStyles.Add(dgtc5)
				.GridColumnStyles.Add(dgbc1)
				.GridColumnStyles.Add(dgtc6)
				.GridColumnStyles.Add(dgbc2)
				.GridColumnStyles.Add(dgtc7)
				.ForeColor = GridColorLabel.ForeColor
				.BackColor = GridColorLabel.BackColor
				.AlternatingBackColor = (AlternateColorLabel.BackColor)
				.HeaderBackColor = HeaderColorLabel.BackColor
				.HeaderForeColor = HeaderColorLabel.ForeColor
			End With

			DataGrid1.TableStyles.Clear()
			DataGrid1.TableStyles.Add(dgts1)
			DataGrid1.CaptionBackColor = Button1.BackColor
			DataGrid1.CaptionForeColor = Color.Black
			DataGrid1.CaptionVisible = False
			DataGrid1.ReadOnly = True
			If (NeedsRebind = True) OrElse (AppUtilities.CurrentLanguage = AppUtilities.Language.Guest) OrElse (AppUtilities.CurrentLanguage = AppUtilities.Language.[ReadOnly]) Then
				NeedsRebind = False
				DataGrid1.DataSource = RecordSet.Tables(StringDecoder.Decode(-98541086)).DefaultView
			End If

			View = New DataView(RecordSet.Tables(StringDecoder.Decode(-98541086)))
			RowManager = BindingContext(View)

			RecordSet.Dispose()
			Adapter.Dispose()
			Connection.Dispose()
			dgts1.Dispose()
			BusyLabel.Visible = False
			UpdateCounts()
			DataGrid1.Refresh()
		Catch ex As Exception
			If (ex.TargetSite.Name <> StringDecoder.Decode(-98538112)) Then AppUtilities.WriteLog(AppUtilities.ErrorPrefix + ex.TargetSite.Name + StringDecoder.Decode(-98506715) + ex.Message, True, False)
		End Try
		If (Not RecordSet Is Nothing) Then RecordSet.Dispose()
		If (PendingRowIndex) > 0 Then ScrollToRow(PendingRowIndex)
		Application.DoEvents()
	End Sub
	Friend Sub HandleCommandClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CommandButton.Click
		Try
			If (CallByName(sender, StringDecoder.Decode(-98538057), CallType.Get) = StringDecoder.Decode(-98537636)) Then
				AppUtilities.StartUpdate()
				Exit Sub
			End If
			ProcessPendingRequests()
		Catch exc As Exception
			AppUtilities.WriteLog(AppUtilities.ErrorPrefix + exc.TargetSite.Name + StringDecoder.Decode(-98506715) + exc.Message, True, False)
		End Try
	End Sub
	Private Sub ProcessPendingRequests()
		Dim ln As Int32
		Try
			If AppUtilities.CloseRequested = True Then
				Me.Close()
				Return
			End If

			If AppUtilities.SelectionPending = True Then
				ln = DataGrid1.CurrentRowIndex
				If ln > -1 Then
					AppUtilities.SelectedKey = CStr(DataGrid1.Item(ln, KeyColumnIndex))
				End If
				If (AppUtilities.AutomationFactory.MainFormInstance Is Nothing) OrElse (CallByName(AppUtilities.AutomationFactory.MainFormInstance, StringDecoder.Decode(-98538054), CallType.Get)) Then
					AppUtilities.AutomationFactory.MainFormInstance = New MainForm3
					CallByName(AppUtilities.AutomationFactory.MainFormInstance, StringDecoder.Decode(-98538067), CallType.Method)
				End If
				AppUtilities.SelectionPending = False
				If AppUtilities.CloseAfterAction = True Then
					AppUtilities.CloseAfterAction = False
					Close()
				End If
				Application.DoEvents()
				Return
			End If

			If AppUtilities.EditorRequested = True Then
				If (AppUtilities.IsFaulted = False) OrElse (AppUtilities.EditorOverride = True) Then
					Dim rw As Int32 = DataGrid1.CurrentRowIndex
					If rw > -1 Then
						Dim kt As AppUtilities.ChannelRecord = RecordStore.FetchRecord(CStr(DataGrid1.Item(rw, KeyColumnIndex)))
						AppUtilities.SelectedTitle = kt.Title
						AppUtilities.HasFile = ((kt.Folder.Length > 0) OrElse (kt.FileName.Length > 0))
						AppUtilities.StatusText = String.Concat(kt.Folder, kt.Author, kt.FileName)
						AppUtilities.RecordSelected = True
					End If
					If (AppUtilities.AutomationFactory.ImageEditorInstance Is Nothing) OrElse (CallByName(AppUtilities.AutomationFactory.ImageEditorInstance, StringDecoder.Decode(-98538416), CallType.Get)) Then
						AppUtilities.AutomationFactory.ImageEditorInstance = New ImageEditorForm
					End If
					CallByName(AppUtilities.AutomationFactory.ImageEditorInstance, StringDecoder.Decode(-98538405), CallType.Method)
					If AppUtilities.CloseAfterAction = True Then
						AppUtilities.CloseAfterAction = False
						Close()
					End If
					Application.DoEvents()
				End If
			End If
			Application.DoEvents()
		Catch exc As Exception
			AppUtilities.WriteLog(AppUtilities.ErrorPrefix + exc.TargetSite.Name + StringDecoder.Decode(-98506715) + exc.Message, True, False)
			AppUtilities.SelectionPending = False
			AppUtilities.CloseAfterAction = False
		End Try
	End Sub
	Private Sub HandleAddClick(ByVal sender As Object, ByVal e As System.EventArgs)
		AddRecord()
	End Sub
	Private Sub AddRecord()
		Try
			AppUtilities.DialogMode = StringDecoder.Decode(-98508729)
			AppUtilities.EditDate = StringDecoder.Decode(-98538964)
			AppUtilities.EditTitle = String.Empty
			AppUtilities.EditCode = String.Empty
			AppUtilities.EditFolder = String.Empty
			AppUtilities.EditAuthor = String.Empty
			AppUtilities.EditFileName = String.Empty
			AppUtilities.EditKey = String.Empty
			AppUtilities.EditStatus = False
			AppUtilities.EditNote = String.Empty
			AppUtilities.EditImage = Nothing
			If (AppUtilities.AutomationFactory.EditDialogInstance Is Nothing) OrElse (AppUtilities.AutomationFactory.EditDialogInstance.IsDisposed) Then AppUtilities.AutomationFactory.EditDialogInstance = New EditDialog
			AppUtilities.EditResult = String.Empty
			AppUtilities.AutomationFactory.EditDialogInstance.ShowDialog()
			If AppUtilities.EditResult = StringDecoder.Decode(-98522287) Then
				IsEditing = True
				RecordStore.SaveRecord(AppUtilities.EditKey, AppUtilities.EditCode, AppUtilities.EditAuthor, AppUtilities.EditTitle, AppUtilities.EditDate, AppUtilities.EditImage, AppUtilities.EditStatus,
									   AppUtilities.EditNote, False, AppUtilities.EditTag, AppUtilities.EditFolder, AppUtilities.EditFileName, AppUtilities.EditDetails, False)
				If (AppUtilities.EditImage IsNot Nothing) Then
					RecordStore.UpsertRecord(AppUtilities.EditKey, AppUtilities.EditTitle, AppUtilities.EditAuthor, AppUtilities.EditDate, AppUtilities.EditImage, AppUtilities.EditStatus,
											 AppUtilities.EditNote, False, AppUtilities.EditTag, AppUtilities.EditFolder, AppUtilities.EditFileName, AppUtilities.EditDetails)
				End If
				IsEditing = False
				NeedsRebind = True
				If (AppUtilities.RefreshAfterEdit) Then RefreshGrid()
				SelectPageByName(AppUtilities.EditKey)
			End If
		Catch exc As Exception
			AppUtilities.WriteLog(AppUtilities.ErrorPrefix + exc.TargetSite.Name + StringDecoder.Decode(-98506715) + exc.Message, True, False)
		End Try
	End Sub
	Private Sub HandleEditClick(ByVal sender As Object, ByVal e As System.EventArgs)
		EditRecord()
	End Sub
	Private Sub EditRecord()
		Dim ln As Int32
		Try
			AppUtilities.DialogMode = StringDecoder.Decode(-98538418)
			ln = DataGrid1.CurrentRowIndex
			Dim st As AppUtilities.ChannelRecord = RecordStore.FetchRecord(CStr(DataGrid1.Item(ln, KeyColumnIndex)))
			AppUtilities.EditCode = st.Code
			AppUtilities.EditKey = st.Key
			AppUtilities.EditTitle = st.Title
			AppUtilities.EditFolder = st.Folder
			AppUtilities.EditAuthor = st.Author
			AppUtilities.EditFileName = st.FileName
			AppUtilities.EditDate = st.DateText
			AppUtilities.EditStatus = st.Status
			AppUtilities.EditNote = st.Note
			AppUtilities.EditTag = st.Tag
			AppUtilities.EditDetails = st.Details
			If (AppUtilities.AutomationFactory.EditDialogInstance Is Nothing) OrElse (AppUtilities.AutomationFactory.EditDialogInstance.IsDisposed) Then AppUtilities.AutomationFactory.EditDialogInstance = New EditDialog
			AppUtilities.EditResult = String.Empty
			AppUtilities.AutomationFactory.EditDialogInstance.ShowDialog()
			If AppUtilities.EditResult = StringDecoder.Decode(-98522287) Then
				RecordStore.UpsertRecord(AppUtilities.EditKey, AppUtilities.EditTitle, AppUtilities.EditAuthor, AppUtilities.EditDate, AppUtilities.EditImage, AppUtilities.EditStatus,
										 AppUtilities.EditNote, False, AppUtilities.EditTag, AppUtilities.EditFolder, AppUtilities.EditFileName, AppUtilities.EditDetails)
				DataGrid1.Item(ln, TitleColumnIndex) = AppUtilities.EditTitle
				DataGrid1.Item(ln, CodeColumnIndex) = AppUtilities.EditCode
				DataGrid1.Item(ln, AuthorColumnIndex) = AppUtilities.EditAuthor
				DataGrid1.Item(ln, KeyColumnIndex) = AppUtilities.EditKey
				DataGrid1.Item(ln, DateColumnIndex) = AppUtilities.EditDate
				DataGrid1.Item(ln, StatusColumnIndex) = AppUtilities.EditStatus
				DataGrid1.Item(ln, NoteColumnIndex) = AppUtilities.EditNote
				DataGrid1.Item(ln, TagColumnIndex) = AppUtilities.EditTag
				Dim bm As Boolean = False
				If (TextBox4.Text = AppUtilities.EditTitle) Then
					If (TextBox3.Text <> AppUtilities.EditAuthor) Then bm = True
				Else
					bm = True
				End If
				TextBox4.Text = AppUtilities.EditTitle
				TextBox2.Text = AppUtilities.EditCode
				TextBox3.Text = AppUtilities.EditAuthor
				TextBox1.Text = AppUtilities.EditKey
				SetCheckedMode(AppUtilities.EditDate)
				If (AppUtilities.EditImage Is Nothing) OrElse (AppUtilities.BitmapsEqual(AppUtilities.EditImage, AppUtilities.CurrentImage2)) Then
					PictureBox1.Image = Nothing
				Else
					PictureBox1.Image = AppUtilities.EditImage
				End If
				If (bm) Then AppUtilities.ApplyPendingActions(True, False, False, True)
				If (AppUtilities.RefreshAfterEdit) Then
					RefreshGrid()
					SelectPageByName(AppUtilities.EditKey)
				End If
			End If
		Catch exc As Exception
			AppUtilities.WriteLog(AppUtilities.ErrorPrefix + exc.TargetSite.Name + StringDecoder.Decode(-98506715) + exc.Message, True, False)
		End Try
	End Sub
	Private Sub HandleSelectionClick(ByVal sender As Object, ByVal e As System.EventArgs)
		ApplySelection()
	End Sub
	Private Sub ApplySelection()
		Dim ln As Int32
		Button1.Enabled = False
		Button2.Enabled = False
		IsSelecting = True
		Dim i0, i2 As Int32
		Dim at As String = String.Empty
		Try
			ln = DataGrid1.CurrentRowIndex
			If ln > -1 Then
				Dim sp As String = CStr(DataGrid1.Item(ln, KeyColumnIndex))
				at = sp
			End If
		Catch exc As Exception
			AppUtilities.WriteLog(AppUtilities.ErrorPrefix + exc.TargetSite.Name + StringDecoder.Decode(-98506715) + exc.Message, True, False)
		End Try

		SelectedCount = 0
		MaxSelection = 10
		ReDim Preserve SelectedRows(MaxSelection)
		Try
			For i0 = 0 To RecordSet.Tables(0).Rows.Count - 1
				If DataGrid1.IsSelected(i0) Then SelectedCount = SelectedCount + 1
			Next
			ReDim Preserve SelectedRows(SelectedCount)
			Dim i1 As Int32 = 0
			For i0 = 0 To RecordSet.Tables(0).Rows.Count - 1
				If DataGrid1.IsSelected(i0) Then
					SelectedRows(i1) = i0
					i1 = i1 + 1
				End If
			Next
		Catch exc As Exception
			AppUtilities.WriteLog(AppUtilities.ErrorPrefix + exc.TargetSite.Name + StringDecoder.Decode(-98506715) + exc.Message, True, False)
			SelectedRows = New Integer(1) {}
			SelectedCount = 0
			SelectedRows(0) = 0
			IsSelecting = False
			Return
		End Try
		Try
			Dim sp As String = StringDecoder.Decode(-98538383)
			If (SelectedCount = 0) Then
				Try
					DataGrid1.Select(DataGrid1.CurrentRowIndex)
				Catch exc As Exception
				End Try
				SelectedRows(0) = DataGrid1.CurrentRowIndex
				SelectedCount = 1
			End If
			If (SelectedCount > 1) Then
				If (AppUtilities.ConfirmYesNo(AppUtilities.NumberToText(SelectedCount, False) + StringDecoder.Decode(-98538465), sp)) Then
					AppUtilities.CancelBatch = False
				Else
					AppUtilities.CancelBatch = True
				End If
			End If

			ProgressBar1.Visible = True
			ProgressBar1.Minimum = 0
			ProgressBar1.Maximum = SelectedCount
			ProgressBar1.Value = 0
			ProcessSelectedRows()
		Catch exc As Exception
			AppUtilities.WriteLog(AppUtilities.ErrorPrefix + exc.TargetSite.Name + StringDecoder.Decode(-98506715) + exc.Message, True, False)
		End Try
		ProgressBar1.Visible = False
		Button1.Enabled = True
		Button2.Enabled = True
		AppUtilities.CancelBatch = False
		Try
			SelectedRows = New Integer(1) {}
		Catch exc As Exception
			AppUtilities.WriteLog(AppUtilities.ErrorPrefix + exc.TargetSite.Name + StringDecoder.Decode(-98506715) + exc.Message, True, False)
		End Try
		Try
			DataGrid1.CurrentRowIndex = ln
			If DataGrid1.Item(ln, KeyColumnIndex) = at Then
				ScrollToRow(ln)
				DataGrid1.Select(ln)
			Else
				For i2 = 0 To RecordSet.Tables(0).Rows.Count - 1
					If DataGrid1.Item(i2, KeyColumnIndex) = at Then
						ScrollToRow(i2)
						DataGrid1.CurrentRowIndex = i2
						DataGrid1.Select(i2)
						Exit For
					End If
				Next
			End If
		Catch exc As Exception
		End Try
		IsSelecting = False
	End Sub

End Class

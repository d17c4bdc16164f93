' Handles the display side of the settings form: where the sliding caller window starts and which
' way it slides, its colours, font and picture, transparency, the ring and call-blocking toggles,
' and buttons that open logs or run tests. Each choice is written straight into shared globals
' such as gReportSliderFrom, gSliderFontColour and gDefaultPicture, and is mirrored on a preview
' made of Panel1, SlidingDisplay and PhonePicture. Handlers that change the position, a colour or
' the picture flag then call SetLookOfDisplay, which rebuilds the preview from those globals, so
' the global must be set before that call. The test buttons load sample caller globals and hand
' off to frmMaster. Most handlers catch exceptions and pass them to
' modCommonFunctions.DebugHandler rather than rethrowing.
Partial Public Class frmSettings
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Start positions 2 and 8 allow only the second slide direction, so that one is forced on and
	''' the first is greyed out. The handler doesn't test Checked, so it runs both when this button
	''' is checked and when it is cleared.
	''' </summary>
	Private Sub SlideStartPosition_2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlideStartPosition_2.CheckedChanged
		Try
			gReportSliderFrom = 2
			SlideDirection_1.Enabled = False
			SlideDirection_2.Enabled = True
			SlideDirection_2.Checked = True
			MatchPicture()
			SetLookOfDisplay()
		Catch ex As Exception
			' The logged text is the failing method's name, then SharedData.gFail, then the
			' exception message.
			modCommonFunctions.DebugHandler(ex.TargetSite.Name & SharedData.gFail & ex.Message)
		End Try
	End Sub

	''' <summary>
	''' Start positions 3, 7 and 9 allow either direction; an existing choice is kept, and the first
	''' direction is picked only when neither is checked.
	''' </summary>
	Private Sub SlideStartPosition_3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlideStartPosition_3.CheckedChanged
		Try
			gReportSliderFrom = 3
			SlideDirection_1.Enabled = True
			SlideDirection_2.Enabled = True
			If Not SlideDirection_1.Checked And Not SlideDirection_2.Checked Then SlideDirection_1.Checked = True
			MatchPicture()
			SetLookOfDisplay()
		Catch ex As Exception
			modCommonFunctions.DebugHandler(ex.TargetSite.Name & SharedData.gFail & ex.Message)
		End Try
	End Sub

	''' <summary>
	''' Start positions 4 and 6 allow only the first slide direction, so it is forced on and the
	''' second is disabled.
	''' </summary>
	Private Sub SlideStartPosition_4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlideStartPosition_4.CheckedChanged
		Try
			gReportSliderFrom = 4
			SlideDirection_1.Enabled = True
			SlideDirection_2.Enabled = False
			SlideDirection_1.Checked = True
			MatchPicture()
			SetLookOfDisplay()
		Catch ex As Exception
			modCommonFunctions.DebugHandler(ex.TargetSite.Name & SharedData.gFail & ex.Message)
		End Try
	End Sub

	''' <summary>
	''' Start position 5 allows no direction: both radio buttons are cleared and disabled, which
	''' leaves gReportSliderDirection at 2 through the shared direction handler.
	''' </summary>
	Private Sub SlideStartPosition_5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlideStartPosition_5.CheckedChanged
		Try
			gReportSliderFrom = 5
			SlideDirection_1.Enabled = False
			SlideDirection_2.Enabled = False
			SlideDirection_1.Checked = False
			SlideDirection_2.Checked = False
			MatchPicture()
			SetLookOfDisplay()
		Catch ex As Exception
			modCommonFunctions.DebugHandler(ex.TargetSite.Name & SharedData.gFail & ex.Message)
		End Try

	End Sub

	Private Sub SlideStartPosition_6_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlideStartPosition_6.CheckedChanged
		Try
			gReportSliderFrom = 6
			SlideDirection_1.Enabled = True
			SlideDirection_2.Enabled = False
			SlideDirection_1.Checked = True
			MatchPicture()
			SetLookOfDisplay()
		Catch ex As Exception
			modCommonFunctions.DebugHandler(ex.TargetSite.Name & SharedData.gFail & ex.Message)
		End Try
	End Sub

	Private Sub SlideStartPosition_7_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlideStartPosition_7.CheckedChanged
		Try
			gReportSliderFrom = 7
			SlideDirection_1.Enabled = True
			SlideDirection_2.Enabled = True
			If Not SlideDirection_1.Checked And Not SlideDirection_2.Checked Then SlideDirection_1.Checked = True
			MatchPicture()
			SetLookOfDisplay()
		Catch ex As Exception
			modCommonFunctions.DebugHandler(ex.TargetSite.Name & SharedData.gFail & ex.Message)
		End Try
	End Sub

	Private Sub SlideStartPosition_8_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlideStartPosition_8.CheckedChanged
		Try
			gReportSliderFrom = 8
			SlideDirection_1.Enabled = False
			SlideDirection_2.Enabled = True
			SlideDirection_2.Checked = True
			MatchPicture()
			SetLookOfDisplay()
		Catch ex As Exception
			modCommonFunctions.DebugHandler(ex.TargetSite.Name & SharedData.gFail & ex.Message)
		End Try
	End Sub

	Private Sub SlideStartPosition_9_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlideStartPosition_9.CheckedChanged
		Try
			gReportSliderFrom = 9
			SlideDirection_1.Enabled = True
			SlideDirection_2.Enabled = True
			If Not SlideDirection_1.Checked And Not SlideDirection_2.Checked Then SlideDirection_1.Checked = True
			MatchPicture()
			SetLookOfDisplay()
		Catch ex As Exception
			modCommonFunctions.DebugHandler(ex.TargetSite.Name & SharedData.gFail & ex.Message)
		End Try
	End Sub

	''' <summary>
	''' Shared by both direction buttons, so it runs on every check and uncheck. Any state other
	''' than SlideDirection_1 checked maps to 2, including both cleared.
	''' </summary>
	Private Sub SlideDirection_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlideDirection_1.CheckedChanged, SlideDirection_2.CheckedChanged
		Try
			If SlideDirection_1.Checked Then
				gReportSliderDirection = 1
			Else
				gReportSliderDirection = 2
			End If
		Catch ex As Exception
			modCommonFunctions.DebugHandler(ex.TargetSite.Name & SharedData.gFail & ex.Message)
		End Try
	End Sub

	''' <summary>
	''' Clicking a picture selects its matching direction button, which in turn updates
	''' gReportSliderDirection through the handler above.
	''' </summary>
	Private Sub Picture1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Picture1.Click
		Try
			SlideDirection_1.Checked = True
		Catch ex As Exception
			modCommonFunctions.DebugHandler(ex.TargetSite.Name & SharedData.gFail & ex.Message)
		End Try
	End Sub

	Private Sub Picture2_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Picture2.Click
		Try
			SlideDirection_2.Checked = True
		Catch ex As Exception
			modCommonFunctions.DebugHandler(ex.TargetSite.Name & SharedData.gFail & ex.Message)
		End Try
	End Sub

	''' <summary>
	''' Fills the caller globals with fixed sample values so frmMaster can show a real-looking
	''' slider without an incoming call. The time is lower-cased, so 3:07:09 PM becomes "3:07:09
	''' pm".
	''' </summary>
	Private Sub btnTestSlider_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTestSlider.Click
		Try
			gCallerIDNumber = "5551234"
			gCallerIDName = "Test"
			gDirectoryName = "Test"
			gDirectoryNumber = "555-1234"
			gTimeString = LCase(Format(Now, "h:mm:ss tt"))
			SharedData.gDateString = Format(Now, "yyyy-MM-dd")
			SharedData.gLastRingReceived = Now
			' Keeps the test slider open for 5 seconds before RecordCallInSlidingWindow is called.
			frmMaster.gSliderWillStayOpenForThisManySeconds = 5
			gPictureToDisplay = gDefaultPicture
			frmMaster.RecordCallInSlidingWindow()

		Catch ex As Exception
			modCommonFunctions.DebugHandler(ex.TargetSite.Name & SharedData.gFail & ex.Message)
		End Try
	End Sub

	''' <summary>
	''' Runs on Closed: the window position is saved under the form's Name before the form is
	''' hidden.
	''' </summary>
	Private Sub frmSettings_Close(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed

		Try
			modFormPositioning.SaveFormPositions(Me.Name)
			Me.Hide()
		Catch ex As Exception
			modCommonFunctions.DebugHandler(ex.TargetSite.Name & SharedData.gFail & ex.Message)
		End Try

	End Sub

	''' <summary>
	''' ColorDialog1 is shared by the three colour buttons, so each one opens on the last colour
	''' picked. Cancel leaves the global and the preview untouched.
	''' </summary>
	Private Sub btnFontColour_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFontColour.Click
		Try
			If ColorDialog1.ShowDialog = DialogResult.OK Then
				gSliderFontColour = ColorDialog1.Color
				SlidingDisplay.ForeColor = gSliderFontColour
				SetLookOfDisplay()
			End If

		Catch ex As Exception
			modCommonFunctions.DebugHandler(ex.TargetSite.Name & SharedData.gFail & ex.Message)
		End Try
	End Sub

	Private Sub btnBackGroundColour_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBackGroundColour.Click
		Try
			If ColorDialog1.ShowDialog = DialogResult.OK Then
				gSliderBackgroundColour = ColorDialog1.Color
				SlidingDisplay.BackColor = gSliderBackgroundColour
				SetLookOfDisplay()
			End If

		Catch ex As Exception
			modCommonFunctions.DebugHandler(ex.TargetSite.Name & SharedData.gFail & ex.Message)
		End Try
	End Sub

	''' <summary>
	''' The panel colour goes to both Panel1 and PhonePicture so the picture's margins blend with
	''' the panel.
	''' </summary>
	Private Sub btnPanel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPanel.Click

		Try

			If ColorDialog1.ShowDialog = DialogResult.OK Then
				gSliderPanelColour = ColorDialog1.Color
				Panel1.BackColor = gSliderPanelColour
				PhonePicture.BackColor = gSliderPanelColour
				SetLookOfDisplay()
			End If
		Catch ex As Exception
			modCommonFunctions.DebugHandler(ex.TargetSite.Name & SharedData.gFail & ex.Message)
		End Try
	End Sub

	''' <summary>
	''' The flag is stored before SetLookOfDisplay runs so the rebuilt preview sees the new value.
	''' </summary>
	Private Sub cbIncludePicture_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbIncludePicture.CheckedChanged
		Try

			gSliderIncludePicture = cbIncludePicture.Checked
			SetLookOfDisplay()
		Catch ex As Exception
			modCommonFunctions.DebugHandler(ex.TargetSite.Name & SharedData.gFail & ex.Message)
		End Try
	End Sub

	''' <summary>
	''' Lets the user pick an image file, shrinks or enlarges it so its longer side is 100 pixels,
	''' and makes that the default caller picture.
	''' </summary>
	Private Sub btnDefaultPicture_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDefaultPicture.Click
		'
		'  This figures out an appropriate picture
		'
		Dim PictureToCall As String
		Dim CurrentPictureOfCaller As Image
		Dim PictureThumbnail As Image
		Dim Height As Integer
		Dim Width As Integer
		Dim ScaleFactor As Double
		Dim newimg As System.Drawing.Bitmap

		Try
			'
			'  Get the last place we looked for a picture
			'
			gLastPlaceLookedForPicture = GetPreference("Picture.Directory", gLastPlaceLookedForPicture)
			OpenFileDialog1.Title = "PridaRix - Default Display Picture"
			OpenFileDialog1.Filter = "Images | *.bmp;*.tif;*.jpg;*.gif;*.png"
			OpenFileDialog1.InitialDirectory = gLastPlaceLookedForPicture
			OpenFileDialog1.Multiselect = False

			If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
				'
				'   Picture was specified
				'
				PictureToCall = OpenFileDialog1.FileName

				' The folder FindPath returns is kept in memory and saved as the preference, so
				' the next dialog opens there.
				gLastPlaceLookedForPicture = FindPath(PictureToCall)
				SetPreference("Picture.Directory", gLastPlaceLookedForPicture, True)
				newimg = New Bitmap(PictureToCall)
				Height = newimg.Height
				Width = newimg.Width
				'
				'  get scale factor
				'
				If Height > Width Then
					ScaleFactor = 100 / Height
				Else
					ScaleFactor = 100 / Width
				End If
				'
				'  set to a standard size for thumbnail otherwise it will get weird
				'
				Height = CInt(ScaleFactor * Height)
				Width = CInt(ScaleFactor * Width)
				' The thumbnail is a separate image, so the source bitmap can be disposed right
				' after and the file isn't held open through it.
				PictureThumbnail = newimg.GetThumbnailImage(Width, Height, Nothing, Nothing)
				newimg.Dispose()
				'
				'  set picture on screen to this size
				'
				PhonePicture.SizeMode = PictureBoxSizeMode.CenterImage
				PhonePicture.BackColor = Panel1.BackColor
				PhonePicture.Image = PictureThumbnail
				'
				'  save in global var
				'
				gDefaultPicture = PictureThumbnail
			Else
				' Cancelling the dialog changes nothing, not even the remembered folder.
				Exit Sub
			End If

		Catch ex As Exception
			modCommonFunctions.DebugHandler(ex.TargetSite.Name & SharedData.gFail & ex.Message)
		End Try
	End Sub

	''' <summary>
	''' Rebuilds the preview from the current globals; the other handlers call it after changing any
	''' of them.
	''' </summary>
	Private Sub SetLookOfDisplay()

		Dim NewDisplayLook As String
		Dim NewSlidingDirection As String
		Dim SlideDestination As String

		Try

			' The three strings start as Nothing and go to SetSlidingDirection; SlideDestination
			' is then passed on to SetDisplayLook with the three preview controls.
			SetSlidingDirection(NewDisplayLook, NewSlidingDirection, SlideDestination)
			SetDisplayLook(SlideDestination, Panel1, SlidingDisplay, PhonePicture)
			' The group box is resized after layout so it matches whatever width SetDisplayLook
			' gave Panel1.
			GroupBox11.Width = Panel1.Width
			SlidingDisplay.Font = gSliderFontStyle
			' Font and picture are applied again so the rebuilt preview matches gSliderFontStyle
			' and gDefaultPicture.
			PhonePicture.Image = gDefaultPicture

		Catch ex As Exception
			modCommonFunctions.DebugHandler(ex.TargetSite.Name & SharedData.gFail & ex.Message)
		End Try
	End Sub

	''' <summary>
	''' Resets the display globals to fixed defaults and paints them onto the preview controls
	''' directly.
	''' </summary>
	Private Sub btnDefaults_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDefaults.Click

		Try


			gSliderFontStyle = gSliderFontStyleDefault
			gSliderFontColour = Color.Black
			gSliderBackgroundColour = Color.White
			gSliderPanelColour = Color.FromArgb(0, 192, 192)
			gDefaultPicture = gAbsoluteDefaultPicture
			SlidingDisplay.Font = gSliderFontStyle
			SlidingDisplay.ForeColor = gSliderFontColour
			SlidingDisplay.BackColor = gSliderBackgroundColour
			Panel1.BackColor = gSliderPanelColour
			PhonePicture.Image = gDefaultPicture
			PhonePicture.BackColor = gSliderPanelColour
			gSliderIncludePicture = True
			' This fires cbIncludePicture_CheckedChanged, and so SetLookOfDisplay, only when the
			' box was unchecked; if it was already checked no rebuild happens.
			cbIncludePicture.Checked = True

		Catch ex As Exception
			modCommonFunctions.DebugHandler(ex.TargetSite.Name & SharedData.gFail & ex.Message)
		End Try

	End Sub

	''' <summary>
	''' The dialog opens on the current slider font. Colour is hidden here because it has its own
	''' button, and only the preview's font is updated on OK.
	''' </summary>
	Private Sub btnFont_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFont.Click

		Try

			FontDialog1.Font = gSliderFontStyle
			FontDialog1.ShowColor = False

			If FontDialog1.ShowDialog = DialogResult.OK Then
				gSliderFontStyle = FontDialog1.Font
				SlidingDisplay.Font = gSliderFontStyle
			End If

		Catch ex As Exception
			modCommonFunctions.DebugHandler(ex.TargetSite.Name & SharedData.gFail & ex.Message)
		End Try

	End Sub

	''' <summary>
	''' Scroll is raised by user moves of the track bar, so the stored transparency follows the
	''' user's setting.
	''' </summary>
	Private Sub Slider_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbarTransparency.Scroll
		Try
			gSliderTransparency = tbarTransparency.Value
		Catch ex As Exception
			modCommonFunctions.DebugHandler(ex.TargetSite.Name & SharedData.gFail & ex.Message)
		End Try
	End Sub


	''' <summary>
	''' cbRing.CheckedChanged also drives EnableRing_Click below; this handler only enables the
	''' test-sound button.
	''' </summary>
	Private Sub cb_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbRing.CheckedChanged
		Try
			btnTestSound.Enabled = cbRing.Checked
		Catch ex As Exception
			modCommonFunctions.DebugHandler(ex.TargetSite.Name & SharedData.gFail & ex.Message)
		End Try
	End Sub
	''' <summary>
	''' Plays the ring sound, runs frmMaster's ring-file step, and writes "Test Ring" to the debug
	''' log.
	''' </summary>
	Private Sub btnTestSound_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTestSound.Click
		Try

			modCommonFunctions.PlayRingSound()
			frmMaster.CreateAndDeleteRingFile()
			DebugHandler("Test Ring")

		Catch ex As Exception
			modCommonFunctions.DebugHandler(ex.TargetSite.Name & SharedData.gFail & ex.Message)
		End Try

	End Sub

	''' <summary>
	''' This handler has no Try block, unlike most handlers here.
	''' </summary>
	Private Sub EnableRing_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbRing.CheckedChanged
		'
		'  This will hide the ring section
		'
		cbRingWait.Visible = cbRing.Checked

	End Sub

	Private Sub EnableCallBlocking_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbCallBlocking.CheckedChanged
		'
		'  This will hide the block section
		'
		gbBlockRecognized.Visible = cbCallBlocking.Checked

	End Sub

	Private Sub btnViewSessionLog_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnViewSessionLog.Click
		Try
			frmMaster.frmSessionLog.Show()
			frmMaster.frmSessionLog.BringToFront()

		Catch ex As Exception
			modCommonFunctions.DebugHandler(ex.TargetSite.Name & SharedData.gFail & ex.Message)
		End Try
	End Sub

	Private Sub btnViewWindowsAppLog_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnViewWindowsAppLog.Click
		'
		'  Open the Windows App Log
		'

		Try

			' A closed form that was shown without being modal is disposed, so it is created again
			' rather than reused.
			If frmMaster.frmViewWindowsLog Is Nothing OrElse frmMaster.frmViewWindowsLog.IsDisposed Then frmMaster.frmViewWindowsLog = New frmViewWindowsLog

			' A visible log window is only brought to the front; otherwise it is shown first and
			' then brought to the front.
			If frmMaster.frmViewWindowsLog.visible Then frmMaster.frmViewWindowsLog.BringToFront() Else frmMaster.frmViewWindowsLog.Show() : frmMaster.frmViewWindowsLog.BringToFront()

		Catch ex As Exception
			modCommonFunctions.DebugHandler(ex.TargetSite.Name & SharedData.gFail & ex.Message)
		End Try

	End Sub


End Class

''' <summary>
''' Reads, writes or clears clipboard text per getSet: 0 empties it, 1 stores stringOrNothing, 2
''' copies any text into stringOrNothing. Failing calls are retried up to ten times, 150 ms apart,
''' with message pumping between tries.
''' </summary>
Module ClipboardHelper

	Friend Sub AccessClipboard(ByVal getSet As Integer, ByRef stringOrNothing As String)

		Dim retry As Integer
		Dim dataObject As New DataObject

		For retry = 1 To 10

			Try
				Select Case getSet
					Case 0
						dataObject.SetData(DataFormats.Text, String.Empty) 'empty cb.
						Call Clipboard.SetDataObject(dataObject)
					Case 1
						dataObject.SetData(DataFormats.Text, stringOrNothing)
						Clipboard.SetDataObject(dataObject)
					Case 2
						If Clipboard.GetDataObject.GetDataPresent(DataFormats.Text) Then _
							stringOrNothing = CStr(Clipboard.GetDataObject.GetData(DataFormats.Text))
				End Select

				Exit For

			Catch exception As Exception

				' The tenth failure is logged and shown, not thrown, leaving stringOrNothing
				' unchanged.
				If retry = 10 Then
					Call AppUtilities.WriteLog(exception.Message, True, False)
					Call MsgBox(exception.Message, MsgBoxStyle.Information, StringDecoder.Decode(-98547173))
					Call Beep()
				Else
					Call Threading.Thread.Sleep(150)
					Call Application.DoEvents()
				End If

			End Try

		Next

	End Sub

End Module

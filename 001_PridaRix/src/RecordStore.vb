''' <summary>
''' Reads and writes rows of the IBM table through OLE DB. Each call opens its own short-lived
''' connection, using AppUtilities.ConnectionPrefix joined to AppUtilities.DatabasePath. The fetch
''' methods map one matching row into an AppUtilities.ChannelRecord, the insert, update and delete
''' methods send parameterized statements, and the counting and export methods scan the whole table.
''' Most methods stop at once while AppUtilities.IsSuccessful is true, handing back a blank record,
''' False or doing no work; CountRecordKinds, CountRows and ExportToFile do not check it. Nearly all
''' failures are caught inside each method and either logged through AppUtilities.WriteLog or
''' ignored, so callers get default values rather than exceptions.
''' </summary>
Friend Module RecordStore

	''' <summary>
	''' Looks up the row whose co_p equals the trimmed key and copies its columns into a
	''' ChannelRecord. key must not be Nothing: Trim runs before any Try, so a Nothing key throws to
	''' the caller. Every other failure is swallowed, and the caller gets a record that is blank
	''' wherever nothing was read.
	''' </summary>
	Friend Function FetchRecord(ByVal key As String) As AppUtilities.ChannelRecord
		key = key.Trim()

		' Every text field starts as String.Empty and Picture as Nothing, so an early return or a
		' failed lookup still hands back empty strings rather than Nothing.
		Dim record As New AppUtilities.ChannelRecord
		record.Name = String.Empty
		record.Category = String.Empty
		record.Phone = String.Empty
		record.FormattedPhone = String.Empty
		record.Email = String.Empty
		record.Title = String.Empty
		record.Note = String.Empty
		record.Picture = Nothing
		record.Flagged = False
		record.FlagText = String.Empty
		record.DoNotCall = False
		record.Reminder = String.Empty
		record.Details = String.Empty

		' While AppUtilities.IsSuccessful is true the database is not touched and the blank record
		' is returned.
		If AppUtilities.IsSuccessful Then
			Return record
		End If

		Try
			Dim reader As Data.OleDb.OleDbDataReader = Nothing
			Dim connection As Data.OleDb.OleDbConnection
			Dim command As Data.OleDb.OleDbCommand

			Dim connectionString As String = AppUtilities.ConnectionPrefix & AppUtilities.DatabasePath
			' SELECT * means the columns below are read by position, 0 to 12. The mapping
			' therefore follows the table's physical column order, not the column names.
			Dim sql As String = "SELECT * FROM IBM WHERE co_p = @co_p"

			connection = New Data.OleDb.OleDbConnection(connectionString)
			command = New Data.OleDb.OleDbCommand(sql, connection)
			command.Parameters.Add("@co_p", Data.OleDb.OleDbType.BSTR).Value = key

			Try
				record.Name = String.Empty
				record.Category = String.Empty
				record.Phone = String.Empty
				record.FormattedPhone = String.Empty
				record.Email = String.Empty
				record.Title = String.Empty
				record.Note = String.Empty
				record.Picture = Nothing
				record.DoNotCall = False
				record.Reminder = String.Empty
				record.Details = String.Empty

				connection.Open()
				reader = command.ExecuteReader(CommandBehavior.CloseConnection)
				' The result of Read is not checked. When no row matches, the first GetString
				' throws, the empty Catch takes it, and the record keeps the blanks set above.
				reader.Read()

				' Fields fill in this order and any throw stops the rest. A NULL in column 3, for
				' example, leaves Name, Category and FormattedPhone filled and every later field
				' blank. GetString and GetBoolean throw on DBNull, so columns 0 to 4, 6 and 7 must
				' hold values.
				record.Name = reader.GetString(0)
				record.Category = reader.GetString(1)
				record.FormattedPhone = reader.GetString(2)
				record.Title = reader.GetString(3)
				record.Note = reader.GetString(4)

				Try
					' A NULL picture column gives Nothing. Bytes that Image.FromStream cannot
					' decode also end in Nothing through the Catch, and the fields already read
					' are kept.
					If reader.GetValue(5).Equals(System.DBNull.Value) = True Then
						record.Picture = Nothing
					Else
						Dim pictureBytes As Byte() = CType(reader.GetValue(5), Byte())
						' The stream is left open because Image.FromStream needs it for as long as
						' the image is in use.
						Dim pictureStream As New IO.MemoryStream(pictureBytes)
						record.Picture = Image.FromStream(pictureStream)
					End If
				Catch
					record.Picture = Nothing
				End Try

				record.FlagText = reader.GetString(6)
				record.Flagged = reader.GetBoolean(7)

				' CType converts the column value to Boolean. A DBNull here throws, which leaves
				' Reminder, Phone, Email and Details blank.
				record.DoNotCall = CType(reader.GetValue(8), Boolean)

				' Columns 9 to 12 may be NULL; each one maps DBNull to String.Empty instead of
				' throwing.
				If IsDBNull(reader.GetValue(9)) = True Then
					record.Reminder = String.Empty
				Else
					record.Reminder = CType(reader.GetValue(9), String)
				End If

				If IsDBNull(reader.GetValue(10)) = True Then
					record.Phone = String.Empty
				Else
					record.Phone = CType(reader.GetValue(10), String)
				End If

				If IsDBNull(reader.GetValue(11)) = True Then
					record.Email = String.Empty
				Else
					record.Email = CType(reader.GetValue(11), String)
				End If

				If IsDBNull(reader.GetValue(12)) = True Then
					record.Details = String.Empty
				Else
					record.Details = reader.GetString(12)
				End If
			Catch
			Finally
				' With CommandBehavior.CloseConnection, closing the reader also closes the
				' connection. The State check covers the case where Open succeeded but
				' ExecuteReader threw, so no reader exists.
				If reader Is Nothing = False Then reader.Close()
				If connection.State = ConnectionState.Open Then connection.Close()
			End Try
		Catch ex As Exception
		End Try

		Return record

	End Function

	''' <summary>
	''' Uses the same column mapping and failure behaviour as FetchRecord, but matches on co_e and
	''' does not trim the key. A Nothing key is sent as String.Empty instead of throwing.
	''' </summary>
	Friend Function FetchRecordStrict(ByVal key As String) As AppUtilities.ChannelRecord
		Dim record As New AppUtilities.ChannelRecord
		record.Name = String.Empty
		record.Category = String.Empty
		record.Phone = String.Empty
		record.FormattedPhone = String.Empty
		record.Email = String.Empty
		record.Title = String.Empty
		record.Note = String.Empty
		record.Picture = Nothing
		record.Flagged = False
		record.FlagText = String.Empty
		record.DoNotCall = False
		record.Reminder = String.Empty
		record.Details = String.Empty

		If AppUtilities.IsSuccessful Then
			Return record
		End If

		Try
			Dim reader As Data.OleDb.OleDbDataReader = Nothing
			Dim connection As Data.OleDb.OleDbConnection
			Dim command As Data.OleDb.OleDbCommand

			Dim connectionString As String = AppUtilities.ConnectionPrefix & AppUtilities.DatabasePath
			Dim sql As String = "SELECT * FROM IBM WHERE co_e = @co_e"

			connection = New Data.OleDb.OleDbConnection(connectionString)
			command = New Data.OleDb.OleDbCommand(sql, connection)
			command.Parameters.Add("@co_e", Data.OleDb.OleDbType.BSTR).Value = If(key, String.Empty)

			Try
				record.Name = String.Empty
				record.Category = String.Empty
				record.Phone = String.Empty
				record.FormattedPhone = String.Empty
				record.Email = String.Empty
				record.Title = String.Empty
				record.Note = String.Empty
				record.Picture = Nothing
				record.Flagged = False
				record.FlagText = String.Empty
				record.DoNotCall = False
				record.Reminder = String.Empty
				record.Details = String.Empty

				connection.Open()
				reader = command.ExecuteReader(CommandBehavior.CloseConnection)
				reader.Read()

				record.Name = reader.GetString(0)
				record.Category = reader.GetString(1)
				record.FormattedPhone = reader.GetString(2)
				record.Title = reader.GetString(3)
				record.Note = reader.GetString(4)

				Try
					' There is no DBNull check here. A NULL column fails the cast to Byte(), and
					' the Catch sets Picture to Nothing, the same outcome FetchRecord reaches by
					' testing for DBNull first.
					Dim pictureBytes As Byte() = CType(reader.GetValue(5), Byte())
					Dim pictureStream As New IO.MemoryStream(pictureBytes)
					record.Picture = Image.FromStream(pictureStream)
				Catch
					record.Picture = Nothing
				End Try

				record.FlagText = reader.GetString(6)
				record.Flagged = reader.GetBoolean(7)

				record.DoNotCall = CType(reader.GetValue(8), Boolean)

				If IsDBNull(reader.GetValue(9)) = True Then
					record.Reminder = String.Empty
				Else
					record.Reminder = CType(reader.GetValue(9), String)
				End If

				If IsDBNull(reader.GetValue(10)) = True Then
					record.Phone = String.Empty
				Else
					record.Phone = CType(reader.GetValue(10), String)
				End If

				If IsDBNull(reader.GetValue(11)) = True Then
					record.Email = String.Empty
				Else
					record.Email = CType(reader.GetValue(11), String)
				End If

				If IsDBNull(reader.GetValue(12)) = True Then
					record.Details = String.Empty
				Else
					record.Details = CType(reader.GetValue(12), String)
				End If
			Catch
			Finally
				If reader Is Nothing = False Then reader.Close()
				If connection.State = ConnectionState.Open Then connection.Close()
			End Try
		Catch ex As Exception
		End Try

		Return record

	End Function

	''' <summary>
	''' Inserts one row built from the arguments, filling in defaults for empty fields and adding
	''' the picture as PNG bytes only when one is given. Failures are logged, not thrown, and
	''' nothing tells the caller whether the insert happened.
	''' </summary>
	Friend Sub SaveRecord(ByVal id As String, ByVal category As String, ByVal formattedPhone As String, ByVal description As String, ByVal title As String, ByVal picture As Image, ByVal flagged As Boolean, ByVal flagText As String, ByVal doNotCall As Boolean, ByVal notes As String, ByVal details As String, ByVal reminder As String, ByVal source As String, ByVal logDetails As Boolean)
		If AppUtilities.IsSuccessful Then
			Return
		End If

		Try
			' In Visual Basic a Nothing string compares equal to String.Empty. So a Nothing id is
			' rejected here too, and the default checks below also apply to Nothing values.
			If id = String.Empty Then
				AppUtilities.WriteLog("Contact name is required.", True, False)
				Exit Sub
			End If

			If logDetails = True Then
				' The fields are joined with !!! between them, so id 5551234 with category Cell
				' phone starts the entry as InsertName: 5551234!!!Cell phone!!!. The Booleans
				' appear as True or False.
				AppUtilities.WriteLog("InsertName: " & id & "!!!" & category & "!!!" & description & "!!!" & details & "!!!" & formattedPhone & "!!!" & reminder & "!!!" & title & "!!!" & flagged & "!!!" & flagText & "!!!" & doNotCall & "!!!" & source & "!!!" & notes, True, False)
			End If

			If category = String.Empty Then
				category = "Cell phone"
			End If

			If formattedPhone = String.Empty Then
				' With no formatted value given, one is derived from the id through
				' AppUtilities.FormatPhoneNumber2.
				formattedPhone = AppUtilities.FormatPhoneNumber2(id)
			End If

			If description = String.Empty Then
				' An empty description is taken from AppUtilities.AlternateInput, passed through
				' ToProperCaseIfUpper.
				description = AppUtilities.ToProperCaseIfUpper(AppUtilities.AlternateInput)
			End If

			If title = String.Empty Then
				title = "No reminder"
			End If

			' Without a picture, the fot column is left out of the INSERT, so it gets whatever the
			' table supplies. The other branch adds fot between co_p and cs_b.
			If picture Is Nothing Then
				Dim connectionString As String = AppUtilities.ConnectionPrefix & AppUtilities.DatabasePath
				Dim sql As String = "INSERT INTO IBM (Id, al_l, cs_p, cs_s, co_p, cs_b, cs_bt, co_e, co_s, cs_s_d, co_r, cs_r) VALUES (@id, @al_l, @cs_p, @cs_s, @co_p, @cs_b, @cs_bt, @co_e, @co_s, @cs_s_d, @co_r, @cs_r)"

				Using connection As New OleDb.OleDbConnection(connectionString)
					connection.Open()
					Dim command As New OleDb.OleDbCommand(sql, connection)
					' OLE DB binds these parameters by position, not by name. The Add order must
					' match the column list and the VALUES order in the SQL text exactly.
					command.Parameters.Add("@id", OleDb.OleDbType.BSTR).Value = id
					command.Parameters.Add("@al_l", OleDb.OleDbType.BSTR).Value = category
					command.Parameters.Add("@cs_p", OleDb.OleDbType.BSTR).Value = description
					command.Parameters.Add("@cs_s", OleDb.OleDbType.BSTR).Value = formattedPhone
					command.Parameters.Add("@co_p", OleDb.OleDbType.BSTR).Value = title
					command.Parameters.Add("@cs_b", OleDb.OleDbType.Boolean).Value = flagged
					command.Parameters.Add("@cs_bt", OleDb.OleDbType.BSTR).Value = flagText
					command.Parameters.Add("@co_e", OleDb.OleDbType.Boolean).Value = doNotCall
					command.Parameters.Add("@co_s", OleDb.OleDbType.BSTR).Value = notes
					command.Parameters.Add("@cs_s_d", OleDb.OleDbType.BSTR).Value = details
					command.Parameters.Add("@co_r", OleDb.OleDbType.BSTR).Value = reminder
					command.Parameters.Add("@cs_r", OleDb.OleDbType.BSTR).Value = source
					command.ExecuteNonQuery()
					connection.Close()
					command.Dispose()
				End Using
			Else
				Dim memoryStream As New IO.MemoryStream
				' The image is re-encoded as PNG whatever its source format, and the bytes are
				' copied out before the stream is closed.
				picture.Save(memoryStream, Drawing.Imaging.ImageFormat.Png)
				Dim imageBytes As Byte() = memoryStream.ToArray()
				memoryStream.Close()

				Dim connectionString As String = AppUtilities.ConnectionPrefix & AppUtilities.DatabasePath
				Dim sql As String = "INSERT INTO IBM (Id, al_l, cs_p, cs_s, co_p, fot, cs_b, cs_bt, co_e, co_s, cs_s_d, co_r, cs_r) VALUES (@id, @al_l, @cs_p, @cs_s, @co_p, @fot, @cs_b, @cs_bt, @co_e, @co_s, @cs_s_d, @co_r, @cs_r)"

				Using connection As New OleDb.OleDbConnection(connectionString)
					connection.Open()
					Dim command As New OleDb.OleDbCommand(sql, connection)
					command.Parameters.Add("@id", OleDb.OleDbType.BSTR).Value = id
					command.Parameters.Add("@al_l", OleDb.OleDbType.BSTR).Value = category
					command.Parameters.Add("@cs_p", OleDb.OleDbType.BSTR).Value = description
					command.Parameters.Add("@cs_s", OleDb.OleDbType.BSTR).Value = formattedPhone
					command.Parameters.Add("@co_p", OleDb.OleDbType.BSTR).Value = title
					command.Parameters.Add(New OleDb.OleDbParameter("@fot", OleDb.OleDbType.Binary)).Value = imageBytes
					command.Parameters.Add("@cs_b", OleDb.OleDbType.Boolean).Value = flagged
					command.Parameters.Add("@cs_bt", OleDb.OleDbType.BSTR).Value = flagText
					command.Parameters.Add("@co_e", OleDb.OleDbType.Boolean).Value = doNotCall
					command.Parameters.Add("@co_s", OleDb.OleDbType.BSTR).Value = notes
					command.Parameters.Add("@cs_s_d", OleDb.OleDbType.BSTR).Value = details
					command.Parameters.Add("@co_r", OleDb.OleDbType.BSTR).Value = reminder
					command.Parameters.Add("@cs_r", OleDb.OleDbType.BSTR).Value = source
					command.ExecuteNonQuery()
					connection.Close()
					command.Dispose()
				End Using
			End If

			If logDetails = True Then
				' This second log line is written only after ExecuteNonQuery has returned, so its
				' presence marks a completed insert.
				AppUtilities.WriteLog("InsertName2: " & id & " - " & category, True, False)
			End If

			Return
		Catch oleDbException As OleDb.OleDbException
			' Errors are logged as ErrorPrefix, then the name of the method that threw
			' (TargetSite), a tab, and the message.
			AppUtilities.WriteLog(AppUtilities.ErrorPrefix & oleDbException.TargetSite.Name & vbTab & oleDbException.Message, True, False)
			Return
		Catch ex As Exception
			AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & vbTab & ex.Message, True, False)
			Return
		End Try
	End Sub

	''' <summary>
	''' Overwrites the text and flag columns of the row whose Id matches. al_l is never changed
	''' here, and fot changes only when a picture is passed. An Id that matches no row updates
	''' nothing and raises no error.
	''' </summary>
	Friend Sub UpsertRecord(
	ByVal id As String,
	ByVal description As String,
	ByVal formattedPhone As String,
	ByVal title As String,
	ByVal picture As Image,
	ByVal flagged As Boolean,
	ByVal flagText As String,
	ByVal doNotCall As Boolean,
	ByVal notes As String,
	ByVal details As String,
	ByVal reminder As String,
	ByVal source As String)
		If AppUtilities.IsSuccessful Then
			Return
		End If

		Dim memoryStream As New IO.MemoryStream

		Dim connection As OleDb.OleDbConnection = Nothing

		Try
			Dim connectionString As String = AppUtilities.ConnectionPrefix & AppUtilities.DatabasePath

			Dim sql As String = Nothing
			Dim command As OleDb.OleDbCommand = Nothing

			' With no picture, the SET list omits fot, so the stored picture stays as it is.
			If picture Is Nothing Then
				sql = "UPDATE ibm SET " & _
					"cs_p = @cs_p, " & _
					"cs_s = @cs_s, " & _
					"co_p = @co_p, " & _
					"cs_b = @cs_b, " & _
					"cs_bt = @cs_bt, " & _
					"co_e = @co_e, " & _
					"co_s = @co_s, " & _
					"cs_s_d = @cs_s_d, " & _
					"co_r = @co_r, " & _
					"cs_r = @cs_r WHERE " & _
					"Id = @id"

				connection = New OleDb.OleDbConnection(connectionString)
				connection.Open()
				command = New OleDb.OleDbCommand(sql, connection)
				command.Parameters.Add("@cs_p", OleDb.OleDbType.BSTR).Value = description
				command.Parameters.Add("@cs_s", OleDb.OleDbType.BSTR).Value = formattedPhone
				command.Parameters.Add("@co_p", OleDb.OleDbType.BSTR).Value = title
				command.Parameters.Add("@cs_b", OleDb.OleDbType.Boolean).Value = flagged
				command.Parameters.Add("@cs_bt", OleDb.OleDbType.BSTR).Value = flagText
				command.Parameters.Add("@co_e", OleDb.OleDbType.Boolean).Value = doNotCall
				command.Parameters.Add("@co_s", OleDb.OleDbType.BSTR).Value = notes
				command.Parameters.Add("@cs_s_d", OleDb.OleDbType.BSTR).Value = details
				command.Parameters.Add("@co_r", OleDb.OleDbType.BSTR).Value = reminder
				command.Parameters.Add("@cs_r", OleDb.OleDbType.BSTR).Value = source
				' @id is added last because OLE DB matches parameters by position, and Id = @id is
				' the last placeholder in the statement.
				command.Parameters.Add("@id", OleDb.OleDbType.BSTR).Value = id
				command.ExecuteNonQuery()
				connection.Close()
				command.Dispose()
			Else
				picture.Save(memoryStream, Drawing.Imaging.ImageFormat.Png)
				Dim imageBytes As Byte() = memoryStream.ToArray()
				memoryStream.Close()

				sql = "UPDATE ibm SET " & _
					"cs_p = @cs_p, " & _
					"cs_s = @cs_s, " & _
					"co_p = @co_p, " & _
					"fot = @fot, " & _
					"cs_b = @cs_b, " & _
					"cs_bt = @cs_bt, " & _
					"co_e = @co_e, " & _
					"co_s = @co_s, " & _
					"cs_s_d = @cs_s_d, " & _
					"co_r = @co_r, " & _
					"cs_r = @cs_r WHERE " & _
					"Id = @id"

				connection = New OleDb.OleDbConnection(connectionString)
				connection.Open()
				command = New OleDb.OleDbCommand(sql, connection)
				command.Parameters.Add("@cs_p", OleDb.OleDbType.BSTR).Value = description
				command.Parameters.Add("@cs_s", OleDb.OleDbType.BSTR).Value = formattedPhone
				command.Parameters.Add("@co_p", OleDb.OleDbType.BSTR).Value = title
				' When the picture equals AppUtilities.CurrentImage2 by AppUtilities.BitmapsEqual,
				' fot is set to NULL; otherwise the PNG bytes are stored. CType to Bitmap throws
				' for an image that is not a Bitmap, and the Catch below logs it before any update
				' runs.
				If AppUtilities.BitmapsEqual(CType(picture, Bitmap), CType(AppUtilities.CurrentImage2, Bitmap)) Then
					command.Parameters.Add(New OleDb.OleDbParameter("@fot", OleDb.OleDbType.Binary)).Value = DBNull.Value
				Else
					command.Parameters.Add(New OleDb.OleDbParameter("@fot", OleDb.OleDbType.Binary)).Value = imageBytes
				End If
				command.Parameters.Add("@cs_b", OleDb.OleDbType.Boolean).Value = flagged
				command.Parameters.Add("@cs_bt", OleDb.OleDbType.BSTR).Value = flagText
				command.Parameters.Add("@co_e", OleDb.OleDbType.Boolean).Value = doNotCall
				command.Parameters.Add("@co_s", OleDb.OleDbType.BSTR).Value = notes
				command.Parameters.Add("@cs_s_d", OleDb.OleDbType.BSTR).Value = details
				command.Parameters.Add("@co_r", OleDb.OleDbType.BSTR).Value = reminder
				command.Parameters.Add("@cs_r", OleDb.OleDbType.BSTR).Value = source
				command.Parameters.Add("@id", OleDb.OleDbType.BSTR).Value = id
				command.ExecuteNonQuery()
				connection.Close()
				command.Dispose()
			End If
		Catch oleDbException As OleDb.OleDbException
			AppUtilities.WriteLog(AppUtilities.ErrorPrefix & oleDbException.TargetSite.Name & vbTab & oleDbException.Message, True, False)
		Catch ex As Exception
			AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & vbTab & ex.Message, True, False)
		Finally
			' The connection is not in a Using block, so Finally closes it even when Open, the
			' cast or ExecuteNonQuery threw.
			If connection Is Nothing = False Then connection.Close()
		End Try

	End Sub

	''' <summary>
	''' Replaces only the fot column of the matching row with the picture as PNG bytes.
	''' </summary>
	Friend Sub SaveImage(ByVal id As String, ByVal picture As Image)
		If AppUtilities.IsSuccessful Then
			Return
		End If

		Dim memoryStream As New IO.MemoryStream

		Try
			Dim connectionString As String = AppUtilities.ConnectionPrefix & AppUtilities.DatabasePath

			' The empty Then branch makes a Nothing picture a no-op; it does not clear the stored
			' picture.
			If picture Is Nothing Then
			Else
				picture.Save(memoryStream, Drawing.Imaging.ImageFormat.Png)
				Dim imageBytes As Byte() = memoryStream.ToArray()
				memoryStream.Close()

				Dim sql As String = "UPDATE ibm SET fot = @fot WHERE Id = @id"

				Using connection As New OleDb.OleDbConnection(connectionString)
					connection.Open()
					Dim command As New OleDb.OleDbCommand(sql, connection)
					command.Parameters.Add(New OleDb.OleDbParameter("@fot", OleDb.OleDbType.Binary)).Value = imageBytes
					command.Parameters.Add("@id", OleDb.OleDbType.BSTR).Value = id
					command.ExecuteNonQuery()
					connection.Close()
					command.Dispose()
				End Using
			End If

		Catch oleDbException As OleDb.OleDbException
			AppUtilities.WriteLog(AppUtilities.ErrorPrefix & oleDbException.TargetSite.Name & vbTab & oleDbException.Message, True, False)
		Catch ex As Exception
			AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & vbTab & ex.Message, True, False)
		End Try
	End Sub

	''' <summary>
	''' Sets al_f on the row whose Id matches. If no row matches, nothing changes and nothing is
	''' logged.
	''' </summary>
	Friend Sub UpdateCaption(ByVal id As String, ByVal caption As String)
		If AppUtilities.IsSuccessful Then
			Return
		End If

		Dim memoryStream As New IO.MemoryStream

		Try
			Dim connectionString As String = AppUtilities.ConnectionPrefix & AppUtilities.DatabasePath

			Dim sql As String = "UPDATE ibm SET al_f = @al_f WHERE Id = @id"

			Using connection As New OleDb.OleDbConnection(connectionString)
				connection.Open()
				Dim command As New OleDb.OleDbCommand(sql, connection)
				command.Parameters.Add("@al_f", OleDb.OleDbType.BSTR).Value = caption
				command.Parameters.Add("@id", OleDb.OleDbType.BSTR).Value = id
				command.ExecuteNonQuery()
				connection.Close()
				command.Dispose()
			End Using

		Catch oleDbException As OleDb.OleDbException
			AppUtilities.WriteLog(AppUtilities.ErrorPrefix & oleDbException.TargetSite.Name & vbTab & oleDbException.Message, True, False)
		Catch ex As Exception
			AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & vbTab & ex.Message, True, False)
		End Try

	End Sub

	''' <summary>
	''' Follows the same pattern as UpdateCaption but writes cs_p, the column SaveRecord fills from
	''' description.
	''' </summary>
	Friend Sub UpdateDescription(ByVal id As String, ByVal description As String)
		If AppUtilities.IsSuccessful Then
			Return
		End If

		Dim memoryStream As New IO.MemoryStream

		Try
			Dim connectionString As String = AppUtilities.ConnectionPrefix & AppUtilities.DatabasePath

			Dim sql As String = "UPDATE ibm SET cs_p = @cs_p WHERE Id = @id"

			Using connection As New OleDb.OleDbConnection(connectionString)
				connection.Open()
				Dim command As New OleDb.OleDbCommand(sql, connection)
				command.Parameters.Add("@cs_p", OleDb.OleDbType.BSTR).Value = description
				command.Parameters.Add("@id", OleDb.OleDbType.BSTR).Value = id
				command.ExecuteNonQuery()
				connection.Close()
				command.Dispose()
			End Using

		Catch oleDbException As OleDb.OleDbException
			AppUtilities.WriteLog(AppUtilities.ErrorPrefix & oleDbException.TargetSite.Name & vbTab & oleDbException.Message, True, False)
		Catch ex As Exception
			AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & vbTab & ex.Message, True, False)
		End Try

	End Sub

	''' <summary>
	''' Follows the same single-column pattern but writes cs_n, which none of the INSERT or UPDATE
	''' statements above set.
	''' </summary>
	Friend Sub UpdateNote(ByVal id As String, ByVal note As String)
		If AppUtilities.IsSuccessful Then
			Return
		End If

		Dim memoryStream As New IO.MemoryStream

		Try
			Dim connectionString As String = AppUtilities.ConnectionPrefix & AppUtilities.DatabasePath

			Dim sql As String = "UPDATE ibm SET cs_n = @cs_n WHERE Id = @id"

			Using connection As New OleDb.OleDbConnection(connectionString)
				connection.Open()
				Dim command As New OleDb.OleDbCommand(sql, connection)
				command.Parameters.Add("@cs_n", OleDb.OleDbType.BSTR).Value = note
				command.Parameters.Add("@id", OleDb.OleDbType.BSTR).Value = id
				command.ExecuteNonQuery()
				connection.Close()
				command.Dispose()
			End Using

		Catch oleDbException As OleDb.OleDbException
			AppUtilities.WriteLog(AppUtilities.ErrorPrefix & oleDbException.TargetSite.Name & vbTab & oleDbException.Message, True, False)
		Catch ex As Exception
			AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & vbTab & ex.Message, True, False)
		End Try

	End Sub

	''' <summary>
	''' Writes the Boolean into cs_b as a Boolean parameter for the matching Id; SaveRecord and
	''' UpsertRecord fill the same column from flagged.
	''' </summary>
	Friend Sub UpdateEnabledFlag(ByVal id As String, ByVal enabled As Boolean)
		If AppUtilities.IsSuccessful Then
			Return
		End If

		Dim memoryStream As New IO.MemoryStream

		Try
			Dim connectionString As String = AppUtilities.ConnectionPrefix & AppUtilities.DatabasePath

			Dim sql As String = "UPDATE ibm SET cs_b = @cs_b WHERE Id = @id"

			Using connection As New OleDb.OleDbConnection(connectionString)
				connection.Open()
				Dim command As New OleDb.OleDbCommand(sql, connection)
				command.Parameters.Add("@cs_b", OleDb.OleDbType.Boolean).Value = enabled
				command.Parameters.Add("@id", OleDb.OleDbType.BSTR).Value = id
				command.ExecuteNonQuery()
				connection.Close()
				command.Dispose()
			End Using

		Catch oleDbException As OleDb.OleDbException
			AppUtilities.WriteLog(AppUtilities.ErrorPrefix & oleDbException.TargetSite.Name & vbTab & oleDbException.Message, True, False)
		Catch ex As Exception
			AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & vbTab & ex.Message, True, False)
		End Try
	End Sub

	''' <summary>
	''' Writes the Boolean into co_e for the matching Id; SaveRecord and UpsertRecord fill the same
	''' column from doNotCall.
	''' </summary>
	Friend Sub UpdateVisibleFlag(ByVal id As String, ByVal visible As Boolean)
		If AppUtilities.IsSuccessful Then
			Return
		End If

		Dim memoryStream As New IO.MemoryStream

		Try
			Dim connectionString As String = AppUtilities.ConnectionPrefix & AppUtilities.DatabasePath

			Dim sql As String = "UPDATE ibm SET co_e = @co_e WHERE Id = @id"

			Using connection As New OleDb.OleDbConnection(connectionString)
				connection.Open()
				Dim command As New OleDb.OleDbCommand(sql, connection)
				command.Parameters.Add("@co_e", OleDb.OleDbType.Boolean).Value = visible
				command.Parameters.Add("@id", OleDb.OleDbType.BSTR).Value = id
				command.ExecuteNonQuery()
				connection.Close()
				command.Dispose()
			End Using

		Catch oleDbException As OleDb.OleDbException
			AppUtilities.WriteLog(AppUtilities.ErrorPrefix & oleDbException.TargetSite.Name & vbTab & oleDbException.Message, True, False)
		Catch ex As Exception
			AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & vbTab & ex.Message, True, False)
		End Try

	End Sub

	''' <summary>
	''' Writes co_p, the column FetchRecord matches its key against, so this changes which key finds
	''' the row.
	''' </summary>
	Friend Sub UpdateTitle(ByVal id As String, ByVal title As String)
		If AppUtilities.IsSuccessful Then
			Return
		End If

		Try
			Dim connectionString As String = AppUtilities.ConnectionPrefix & AppUtilities.DatabasePath

			Dim sql As String = "UPDATE ibm SET co_p = @co_p WHERE Id = @id"

			Using connection As New OleDb.OleDbConnection(connectionString)
				connection.Open()
				Dim command As New OleDb.OleDbCommand(sql, connection)
				command.Parameters.Add("@co_p", OleDb.OleDbType.BSTR).Value = title
				command.Parameters.Add("@id", OleDb.OleDbType.BSTR).Value = id
				command.ExecuteNonQuery()
				connection.Close()
				command.Dispose()
			End Using

		Catch oleDbException As OleDb.OleDbException
			AppUtilities.WriteLog(AppUtilities.ErrorPrefix & oleDbException.TargetSite.Name & vbTab & oleDbException.Message, True, False)
		Catch ex As Exception
			AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & vbTab & ex.Message, True, False)
		End Try

	End Sub

	''' <summary>
	''' Sets co_r on the row whose Id equals key. An empty value writes NULL and any other value
	''' writes the text. A Nothing value throws on value.Length, and the Catch logs it without
	''' updating.
	''' </summary>
	Friend Sub RunOptionalQuery(ByVal key As String, ByVal value As String)
		If AppUtilities.IsSuccessful Then
			Return
		End If

		Try
			Dim connectionString As String = AppUtilities.ConnectionPrefix & AppUtilities.DatabasePath
			Dim sql As String

			' Only the non-empty case adds @val, so the number of parameters always matches the
			' placeholders in the chosen statement.
			If value.Length = 0 Then
				sql = "UPDATE ibm SET co_r = NULL WHERE Id = @key"
			Else
				sql = "UPDATE ibm SET co_r = @val WHERE Id = @key"
			End If

			Dim command As OleDb.OleDbCommand
			Using connection As New OleDb.OleDbConnection(connectionString)
				connection.Open()
				command = New OleDb.OleDbCommand(sql, connection)
				If value.Length > 0 Then
					command.Parameters.Add("@val", OleDb.OleDbType.BSTR).Value = value
				End If
				command.Parameters.Add("@key", OleDb.OleDbType.BSTR).Value = key
				command.ExecuteNonQuery()
				connection.Close()
				command.Dispose()
			End Using
		Catch oleDbException As OleDb.OleDbException
			AppUtilities.WriteLog(AppUtilities.ErrorPrefix & oleDbException.TargetSite.Name & vbTab & oleDbException.Message, True, False)
		Catch ex As Exception
			AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & vbTab & ex.Message, True, False)
		End Try

	End Sub

	'Returns true if successful; otherwise, false.
	Friend Function TryRemoveEntry(ByVal id As String) As Boolean
		' Starts True and turns False only when an exception is caught. A delete that matches no
		' row therefore still reports True.
		Dim result As Boolean = True

		' Under AppUtilities.IsSuccessful nothing is deleted and False comes back.
		If AppUtilities.IsSuccessful Then
			Return False
		End If

		Try
			Dim connectionString As String = AppUtilities.ConnectionPrefix & AppUtilities.DatabasePath
			Dim sql As String = "DELETE FROM ibm WHERE Id = @id"

			Using connection As New OleDb.OleDbConnection(connectionString)
				connection.Open()
				Dim command As New OleDb.OleDbCommand(sql, connection)
				command.Parameters.Add("@id", OleDb.OleDbType.BSTR).Value = If(id, String.Empty)
				command.ExecuteNonQuery()
				connection.Close()
				command.Dispose()
			End Using

			' DeleteKey runs only after the row delete has returned. It receives the original id,
			' which may be Nothing, not the substituted empty string. If DeleteKey throws, the row
			' is already gone but the result is False.
			KeyStorage.DeleteKey(id)
		Catch oleDbException As OleDb.OleDbException
			AppUtilities.WriteLog(AppUtilities.ErrorPrefix & oleDbException.TargetSite.Name & vbTab & oleDbException.Message, True, False)
			result = False
		Catch ex As Exception
			AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & vbTab & ex.Message, True, False)
			result = False
		End Try

		Return result

	End Function

	''' <summary>
	''' Scans co_p in every row and sorts each trimmed, non-empty value into one of four counters,
	''' which are returned through the ByRef arguments.
	''' </summary>
	Friend Sub CountRecordKinds(
	ByRef emailCount As Integer,
	ByRef elevenDigitCount As Integer,
	ByRef tenDigitCount As Integer,
	ByRef sevenDigitCount As Integer
	)
		' The counters are reset first. A caller sees zeros when the connection fails, and partial
		' counts when reading stops midway.
		emailCount = 0
		elevenDigitCount = 0
		tenDigitCount = 0
		sevenDigitCount = 0

		Try
			Dim reader As Data.OleDb.OleDbDataReader = Nothing
			Dim connection As Data.OleDb.OleDbConnection
			Dim command As Data.OleDb.OleDbCommand
			Dim connectionString As String
			Dim sql As String
			Dim value As String

			connectionString = AppUtilities.ConnectionPrefix & AppUtilities.DatabasePath
			sql = "SELECT co_p FROM IBM"

			connection = New Data.OleDb.OleDbConnection(connectionString)
			command = New Data.OleDb.OleDbCommand(sql, connection)

			Try
				connection.Open()
				reader = command.ExecuteReader(CommandBehavior.CloseConnection)

				Try
					While reader.Read()
						' A NULL co_p makes GetString throw; the empty Catch ends the loop and
						' keeps the counts so far.
						value = reader.GetString(0)
						value = value.Trim

						If value.Length > 0 Then
							' Any value holding @ or .com counts as email, whatever its length;
							' only the rest are classed by length. Length alone decides: 555-1234
							' (8 characters) counts nowhere, while 5551234 counts as seven digits.
							If value.IndexOf("@") > -1 Or value.IndexOf(".com") > -1 Then
								emailCount += 1
							Else
								Select Case value.Length
									Case 11
										elevenDigitCount += 1
									Case 10
										tenDigitCount += 1
									Case 7
										sevenDigitCount += 1
								End Select
							End If
						End If
					End While
				Catch
				End Try
			Catch ex As Exception
				AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & vbTab & ex.Message, True, False)
			Finally
				If reader Is Nothing = False Then reader.Close()
				If connection.State = ConnectionState.Open Then connection.Close()
			End Try
		Catch ex As Exception
			AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & vbTab & ex.Message, True, False)
		End Try
	End Sub

	''' <summary>
	''' Counts the rows whose co_e equals key by reading every match of a SELECT * one by one. It
	''' returns 0 on any failure, or the count so far if reading fails midway.
	''' </summary>
	Friend Function CountRows(ByVal key As String) As Integer
		Dim result As Integer = 0
		Try
			Dim reader As Data.OleDb.OleDbDataReader = Nothing
			Dim connectionString As String = AppUtilities.ConnectionPrefix & AppUtilities.DatabasePath
			Dim sql As String = "SELECT * FROM IBM WHERE co_e = @co_e"

			Dim connection As New Data.OleDb.OleDbConnection(connectionString)
			Dim command As New Data.OleDb.OleDbCommand(sql, connection)
			command.Parameters.Add("@co_e", Data.OleDb.OleDbType.BSTR).Value = If(key, String.Empty)

			Try
				connection.Open()
				reader = command.ExecuteReader(CommandBehavior.CloseConnection)

				Try
					While reader.Read()
						result += 1
					End While
				Catch
				End Try
			Catch ex As Exception
				AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & vbTab & ex.Message, True, False)
			Finally
				If reader Is Nothing = False Then reader.Close()
				If connection.State = ConnectionState.Open Then connection.Close()
			End Try
		Catch ex As Exception
			AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & vbTab & ex.Message, True, False)
		End Try

		Return result

	End Function

	''' <summary>
	''' Drops the table whose name is IBM_ followed by tableSuffix.
	''' </summary>
	Friend Sub RunStatement(ByVal tableSuffix As String)
		If AppUtilities.IsSuccessful Then
			Return
		End If

		Try
			Dim connectionString As String = AppUtilities.ConnectionPrefix & AppUtilities.DatabasePath
			' Every ] is removed from the suffix so the name stays one bracketed identifier. For
			' example, x]y becomes [IBM_xy], and Nothing becomes [IBM_].
			Dim sql As String = "DROP TABLE [IBM_" & If(tableSuffix, String.Empty).Replace("]", String.Empty) & "]"

			Using connection As New OleDb.OleDbConnection(connectionString)
				connection.Open()
				Dim command As New OleDb.OleDbCommand(sql, connection)
				command.ExecuteNonQuery()
				connection.Close()
				command.Dispose()
			End Using
		Catch oleDbException As OleDb.OleDbException
			AppUtilities.WriteLog(AppUtilities.ErrorPrefix & oleDbException.TargetSite.Name & vbTab & oleDbException.Message, True, False)
		Catch ex As Exception
			AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & vbTab & ex.Message, True, False)
		End Try

	End Sub

	''' <summary>
	''' Writes every row of IBM to fileName as quoted, comma-separated text under a header line. The
	''' delete step runs before any Try, so an error there reaches the caller.
	''' </summary>
	Friend Sub ExportToFile(ByVal fileName As String)
		' AppUtilities.WaitForFileAccess is called with 500 and 100, and an existing file is
		' deleted only when it returns True. FileMode.Create below creates or truncates the file
		' either way.
		If AppUtilities.WaitForFileAccess(fileName, 500, 100) Then
			IO.File.Delete(fileName)
		End If

		Try
			Dim quote As String = "'"
			' Each field is wrapped in single quotes and separated by ",", and a single quote inside
			' a field is doubled. For example, the fields a and O'Brien are written as 'a','O''Brien'.
			Dim delimiter As String = quote & "," & quote
			Dim fileStream As IO.FileStream
			Dim fileWriter As IO.StreamWriter

			' If the file cannot be opened, the exception goes to the outermost Catch, and no
			' writer or reader is created.
			fileStream = New IO.FileStream(fileName, IO.FileMode.Create, IO.FileAccess.Write)
			fileWriter = New IO.StreamWriter(fileStream)

			' After FileMode.Create the file is empty, so seeking to the end leaves the writer at
			' offset 0.
			fileWriter.BaseStream.Seek(0, IO.SeekOrigin.End)
			fileWriter.WriteLine(quote & "Email Name" & delimiter & "Last Name" & delimiter & "Home Phone" & delimiter & "Cell Phone" & delimiter & "Other Phone" & delimiter & "Work Phone" & delimiter & "Business Phones" & delimiter & "Flagged" & delimiter & "Do Not Call" & delimiter & "Reminder" & delimiter & "Details" & quote)

			Dim reader As Data.OleDb.OleDbDataReader = Nothing
			Dim record As New AppUtilities.ChannelRecord
			Dim connectionString As String = AppUtilities.ConnectionPrefix & AppUtilities.DatabasePath
			' The eleven selected columns fill Name through Details in order and line up by
			' position with the eleven header labels written above.
			Dim sql As String = "SELECT al_f, al_l, cs_p, cs_s, co_p, co_s, co_e, cs_b, dnc, cs_r, cs_s_d FROM IBM"
			Dim connection As New Data.OleDb.OleDbConnection(connectionString)
			Dim command As New Data.OleDb.OleDbCommand(sql, connection)

			Try
				connection.Open()
				reader = command.ExecuteReader(CommandBehavior.CloseConnection)

				Try
					' A bad row, such as a NULL in a column read with GetString, ends the loop
					' and is logged. Rows already written stay in the file.
					While reader.Read()
						' record is reused for every row, but each of the eleven fields written
						' out is reassigned here, so no value carries over from the previous row.
						record.Name = reader.GetString(0)
						record.Category = reader.GetString(1)
						If IsDBNull(reader.GetValue(2)) Then
							record.Phone = String.Empty
						Else
							record.Phone = reader.GetString(2)
						End If
						record.FormattedPhone = reader.GetString(3)
						If IsDBNull(reader.GetValue(4)) Then
							record.Email = String.Empty
						Else
							record.Email = reader.GetString(4)
						End If
						record.Title = reader.GetString(5)
						record.Note = reader.GetString(6)
						record.Flagged = reader.GetBoolean(7)
						record.DoNotCall = CType(reader.GetValue(8), Boolean)
						If IsDBNull(reader.GetValue(9)) Then
							record.Reminder = String.Empty
						Else
							record.Reminder = reader.GetString(9)
						End If
						If IsDBNull(reader.GetValue(10)) Then
							record.Details = String.Empty
						Else
							record.Details = reader.GetString(10)
						End If
						' Single quotes inside each field are doubled before joining. Flagged
						' becomes text through ToString and DoNotCall through Visual Basic's
						' implicit Boolean-to-String conversion, both giving True or False.
						fileWriter.WriteLine(quote & String.Join(delimiter, Array.ConvertAll(New String() {record.Name, record.Category, record.Phone, record.FormattedPhone, record.Email, record.Title, record.Note, record.Flagged.ToString(), record.DoNotCall, record.Reminder, record.Details}, Function(field) field.Replace(quote, quote & quote))) & quote)
					End While
				Catch ex As Exception
					AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & vbTab & ex.Message, True, False)
				End Try
			Catch ex As Exception
				AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & vbTab & ex.Message, True, False)
			Finally
				If reader Is Nothing = False Then reader.Close()
				If connection.State = ConnectionState.Open Then connection.Close()
				' Close flushes the buffered rows to disk and releases the file, whether or not
				' the export succeeded.
				fileWriter.Close()
			End Try
		Catch ex As Exception
			AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & vbTab & ex.Message, True, False)
		End Try
	End Sub

End Module

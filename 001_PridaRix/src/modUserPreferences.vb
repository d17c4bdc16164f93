#Region " Imports "

Imports System.IO
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary
#End Region

'DESCRIPTION:   Stores serialized data in the user profile Local directory.

Public NotInheritable Class modUserPreferences

	Protected Shared PersistEnabled As Boolean
	Protected Shared PreferenceTable As Hashtable
	Protected Shared ReadOnly Windows1252Encoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(1252)

	''
	'' locking objects
	''
	Private Shared s_lock As New Object


	<DebuggerStepThrough()>
	Public Shared Function GetPersistEnabled() As Boolean
		Return PersistEnabled
	End Function

	<DebuggerStepThrough()>
	Public Shared Sub SetPersistEnabled(ByVal as_Enabled As Boolean)
		PersistEnabled = as_Enabled
	End Sub

	<DebuggerStepThrough()>
	Public Shared Function GetPreference(ByVal as_Key As String, ByVal aobj_Def As Object) As Object
		Dim sTemp As String
		Dim lobj_Data As Object

		Try
			' check the cache...
			PrepareRegistryData()
			If PreferenceTable.ContainsKey(PreferenceEntry.ComputeKeyHash(as_Key)) Then

				' grab the string from the cache, so we can convert it to any
				' kind of object they asked for...
				sTemp = CType(PreferenceTable(PreferenceEntry.ComputeKeyHash(as_Key)), PreferenceEntry).GetValue()

				If TypeOf aobj_Def Is DateTime Then
					' handle dates specially
					Return New DateTime(Long.Parse(sTemp))
				ElseIf TypeOf aobj_Def Is IConvertible Then
					' if the default object is IConvertible, use its TypeConverter
					If aobj_Def.GetType().IsEnum Then
						Return [Enum].Parse(aobj_Def.GetType(), sTemp)
					Else
						Try
							Return Convert.ChangeType(sTemp, aobj_Def.GetType())
						Catch
							Return aobj_Def
						End Try
					End If
				ElseIf TypeOf aobj_Def Is ISerializable OrElse TypeOf aobj_Def Is ValueType OrElse IsArray(aobj_Def) OrElse aobj_Def Is Nothing Then
					' serializable objects go through the binary formatter
					Dim lobj_Formatter As New BinaryFormatter
					Dim lbytes_Data() As Byte
					Dim lobj_Stream As MemoryStream

					' first convert the string to a byte buffer
					Try
						lbytes_Data = Windows1252Encoding.GetBytes(sTemp)
					Catch
						' conversion failed--use the default object
						Return aobj_Def
					End Try

					' then deserialize the binary back into an object
					lobj_Stream = New MemoryStream(lbytes_Data)
					Try
						Return lobj_Formatter.Deserialize(lobj_Stream)
					Catch
						Return aobj_Def
					End Try
				Else
					' ignore unknown types
					Throw New ArgumentException("GetSetting: Cannot retrieve a " & TypeName(aobj_Def) & ".")
				End If
			Else
				' doesn't exist--return their default
				lobj_Data = aobj_Def
			End If
		Catch ex As Exception
			AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & ": " & ex.Message, True, False)

			' return the default value
			lobj_Data = aobj_Def
		End Try

		Return lobj_Data
	End Function

	<DebuggerStepThrough()>
	Public Shared Sub SetPreference(ByVal as_Key As String, ByVal aobj_Value As Object, ByVal ab_Persist As Boolean)
		Dim lreg_Entry As PreferenceEntry
		Dim sTemp As String

		Try
			PrepareRegistryData()
			Dim nID As Integer = PreferenceEntry.ComputeKeyHash(as_Key)

			' if null, effectively deletes the key
			If aobj_Value Is Nothing Then
				' if it's in the cache, then remove it
				If PreferenceTable.ContainsKey(nID) Then
					lreg_Entry = CType(PreferenceTable(nID), PreferenceEntry)

					' remove it from the cache
					PreferenceTable.Remove(nID)

					' and from the persistent store
					If ab_Persist AndAlso GetPersistEnabled() Then
						ProcessPersistChangeRemoved(lreg_Entry)
					End If
				End If
				Return
			End If

			If TypeOf aobj_Value Is DateTime Then
				' Dates get formatted as longs of ticks to maintain precision
				Dim lobj_Date As DateTime = CType(aobj_Value, DateTime)
				sTemp = lobj_Date.Ticks.ToString()
			ElseIf TypeOf aobj_Value Is IConvertible Then
				' Other convertible types get converted to strings directly
				' Intrinsic types supported by VB:
				'   String     Char
				'   Boolean    Date
				'   SByte      Byte      Short     UShort
				'   Integer    UInteger  Long      ULong
				'   Single     Double    Decimal
				sTemp = CStr(Convert.ChangeType(aobj_Value, TypeCode.String))
			ElseIf TypeOf aobj_Value Is ISerializable OrElse TypeOf aobj_Value Is ValueType OrElse IsArray(aobj_Value) Then
				' Complex types are serialized with the binary formatter

				Dim lobj_Stream As New MemoryStream
				Dim lobj_Formatter As New BinaryFormatter

				Try
					lobj_Formatter.Serialize(lobj_Stream, aobj_Value)
					sTemp = Windows1252Encoding.GetString(lobj_Stream.GetBuffer)
				Catch
					Throw New ArgumentException("SaveSetting: Cannot store a " & TypeName(aobj_Value) & ".")
				End Try
			Else
				' ignore unknown types
				Throw New ArgumentException("SaveSetting: Cannot store a " & TypeName(aobj_Value) & ".")
			End If

			If PreferenceTable.ContainsKey(nID) Then
				lreg_Entry = CType(PreferenceTable(nID), PreferenceEntry)
				If ab_Persist Then lreg_Entry.IsPersisted = True

				If lreg_Entry.GetValue() = sTemp Then
					Return
				Else
					lreg_Entry.SetValue(sTemp)

					If ab_Persist AndAlso GetPersistEnabled() Then
						' only persist if they've asked to be permanent
						ProcessPersistChangeUpdated(lreg_Entry)
					End If
				End If
			Else
				lreg_Entry = New PreferenceEntry(as_Key, sTemp)
				lreg_Entry.IsPersisted = ab_Persist
				PreferenceTable.Add(nID, lreg_Entry)

				If ab_Persist AndAlso GetPersistEnabled() Then
					ProcessPersistChangeAdded(lreg_Entry)
				End If
			End If
		Catch ex As Exception
			AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & ": " & ex.Message, True, False)

		End Try
	End Sub

	<DebuggerStepThrough()>
	Private Shared Sub PrepareRegistryData()
		Try
			' if the cache doesn't exist yet, load it
			If PreferenceTable Is Nothing Then
				LoadPreferences()
			End If

		Catch ex As Exception
			AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & ": " & ex.Message, True, False)

		End Try
	End Sub

	Public Shared Sub LoadPreferences()
		SyncLock s_lock
			Dim ipData As PersistData()
			Dim nIndex As Integer
			Dim stringSettingsPath As String = AppUtilities.gs_upreferences
			Try
				PreferenceTable = New Hashtable
				If AppUtilities.WaitForFileAccess(stringSettingsPath, 500, 100) Then
					Dim lobj_Formatter As New BinaryFormatter
					Dim lobj_File As FileStream
					Try
						lobj_File = IO.File.OpenRead(stringSettingsPath)
					Catch ex As Exception
						Throw New Exception("User Preferences file open failure: " & ex.Message, ex)
					End Try
					Try
						ipData = CType(lobj_Formatter.Deserialize(lobj_File), PersistData())
					Catch ex As Exception
						Try
							lobj_File.Close()
						Catch
						End Try
						Throw New Exception("User Preferences deserialization failure: " & ex.Message, ex)
					End Try
					Try
						lobj_File.Close()
					Catch
					End Try
					For nIndex = 0 To ipData.Length - 1
						PreferenceTable.Add((New PreferenceEntry(ipData(nIndex))).GetHashKey(), New PreferenceEntry(ipData(nIndex)))
					Next nIndex
				End If
			Catch ex As Exception
				If ex.Message.ToString = "Application settings directory has not yet been assigned a value." Then
					AppUtilities.SetupSettingsPaths()
				Else
					AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & ": " & ex.Message, True, False)
				End If
			End Try
		End SyncLock
	End Sub

	''' <summary>
	''' Reads the preferences again from the file, as_FilePath or the preferences file when empty.
	''' </summary>
	Public Shared Sub FetchPreferences(ByVal as_FilePath As String)
		If as_FilePath <> String.Empty Then gPreferencesPathandFileName = as_FilePath
		LoadPreferences()
	End Sub

	<DebuggerStepThrough()>
	Public Shared Sub SavePreferences(ByVal as_FilePath As String)
		Dim nIndex As Integer
		Dim ipData As PersistData()
		Dim lenum_Data As IDictionaryEnumerator
		Dim lenumdata_Entry As DictionaryEntry

		If Not AppUtilities.gb_NoPreferenceSave Then
			Dim lreg_Entry As PreferenceEntry

			Try
				' handle the degenerate case
				If PreferenceTable Is Nothing Then
					' there's no cache, so just return
					Return
				End If

				If as_FilePath = String.Empty Then
					as_FilePath = AppUtilities.gs_upreferences
				End If

				nIndex = 0

				' convert the entries into a flat array, for serialization
				ReDim ipData(PreferenceTable.Count)
				lenum_Data = PreferenceTable.GetEnumerator()
				While lenum_Data.MoveNext()
					lenumdata_Entry = CType(lenum_Data.Current, DictionaryEntry)
					lreg_Entry = CType(lenumdata_Entry.Value, PreferenceEntry)

					' only save persistent entries...
					If lreg_Entry.IsPersisted Then
						ipData(nIndex) = lreg_Entry.ToPersistData()
						nIndex += 1
					End If
				End While

				'delete the preferences file if it exists and there is nothing to write
				If nIndex = 0 AndAlso AppUtilities.WaitForFileAccess(as_FilePath, 500, 100) Then
					Try
						System.IO.File.Delete(as_FilePath)
					Catch ex As Exception
						Throw New Exception("Error while deleting registry file:" & as_FilePath & " " & ex.Message, ex)
					End Try
				End If

				If nIndex = 0 Then
					' nothing to write
					Return
				End If

				ReDim Preserve ipData(nIndex - 1)
				' Write to a file in the Local Settings folder.
				Dim ldir_Info As New System.IO.FileInfo(as_FilePath)
				Dim lobj_File As IO.FileStream
				Try
					If Directory.Exists(ldir_Info.Directory.FullName) = False Then
						Directory.CreateDirectory(ldir_Info.Directory.FullName)
					End If

					lobj_File = System.IO.File.Create(as_FilePath & ".tmp")
				Catch ex As Exception
					Throw New Exception("Error while opening user preferences file:" & as_FilePath & " " & ex.Message, ex)
				End Try

				Dim bformatter As New BinaryFormatter
				Try
					bformatter.Serialize(lobj_File, ipData)
				Catch ex As Exception
					Try
						lobj_File.Close()
					Catch
					End Try
					Throw New Exception("Registry data serialization failure: " & ex.Message, ex)
				End Try

				Try
					lobj_File.Close()
				Catch
				End Try

				' put the new file in place of the old one
				If AppUtilities.WaitForFileAccess(as_FilePath, 500, 100) Then
					System.IO.File.Replace(as_FilePath & ".tmp", as_FilePath, Nothing)
				Else
					System.IO.File.Move(as_FilePath & ".tmp", as_FilePath)
				End If
			Catch ex As Exception
				AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & ": " & ex.Message, True, False)

			End Try
		End If
	End Sub

	<DebuggerStepThrough()>
	Private Shared Sub ProcessPersistChangeRemoved(ByVal as_Entry As PreferenceEntry)
	End Sub

	<DebuggerStepThrough()>
	Private Shared Sub ProcessPersistChangeAdded(ByVal as_Entry As PreferenceEntry)
	End Sub

	<DebuggerStepThrough()>
	Private Shared Sub ProcessPersistChangeUpdated(ByVal as_Entry As PreferenceEntry)
	End Sub

	Protected NotInheritable Class PreferenceEntry
		Public Hash As Integer
		Public Section As String
		Public Key2 As String
		Public IsPersisted As Boolean  ' true, if it should be written to the preferences file
		Public IsModified As Boolean ' true, if the value changed since it was loaded
		Private _value As String

		' to/from the persistent data store
		<DebuggerStepThrough()>
		Public Sub New(ByVal as_Data As PersistData)
			Key2 = as_Data.Key
			SetValue(as_Data.Value)
			IsModified = False
			IsPersisted = True
		End Sub

		<DebuggerStepThrough()>
		Public Sub New(ByVal as_Key As String, ByVal as_Value As String)
			Key2 = as_Key
			SetValue(as_Value)
			IsModified = True
			IsPersisted = False
		End Sub

		<DebuggerStepThrough()>
		Public Function GetValue() As String
			Return _value
		End Function

		<DebuggerStepThrough()>
		Public Sub SetValue(ByVal as_Value As String)
			If _value <> as_Value Then
				IsModified = True
				_value = as_Value
			End If
		End Sub

		<DebuggerStepThrough()>
		Public Function ToPersistData() As PersistData
			Dim lobj_Data As New PersistData

			lobj_Data.Key = Key2
			lobj_Data.Value = GetValue()

			Return lobj_Data
		End Function

		<DebuggerStepThrough()>
		Public Function GetHashKey() As Int32
			Return ComputeKeyHash(Key2)
		End Function

		<DebuggerStepThrough()>
		Public Shared Function ComputeKeyHash(ByVal as_String As String) As Int32
			Return UCase(as_String).GetHashCode()
		End Function
	End Class

	<Serializable()>
	Public Structure PersistData
		Public Key As String
		Public Value As String
	End Structure

End Class

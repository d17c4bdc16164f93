''' <summary>
''' Holds a Double and converts values of other kinds into it, while UdpHelper exchanges UTF-16 text
''' over UDP and FlagRecord stores a named record whose flag byte is tested by bit masks.
''' DoubleValue's AssignFrom reads the source's kind code, casts the source to the matching class
''' and widens its value to Double. UdpHelper sends through shared, lock-guarded clients and runs
''' each receiver on its own thread, which raises an event for every datagram. Each Stop method
''' sends the trimmed StoredVersion plus "¬ejct" to the receiver's own port over loopback, which
''' ends that receiver's loop, and then closes its socket and aborts its thread.
''' </summary>
Friend NotInheritable Class DoubleValue
	Inherits ValueBase

	Private m_Value As Double

	Public Function GetValue() As Double
		Return m_Value
	End Function

	Public Sub SetValue(ByVal value As Double)
		m_Value = value
	End Sub

	Public Overrides Function GetBoxedValue() As Object
		Return GetValue()
	End Function

	Public Overrides Sub SetBoxedValue(ByVal value As Object)
		SetValue(Convert.ToDouble(value))
	End Sub

	''' <summary>
	''' The copy gets its own value and the same tag, so changing it later leaves this instance
	''' unchanged.
	''' </summary>
	Public Overrides Function Clone() As ValueBase
		Dim result As DoubleValue = New DoubleValue()
		result.SetValue(Me.m_Value)
		result.SetTag(GetTag())
		Return result
	End Function

	Public Overrides Function AssignFrom(ByVal source As ValueBase) As ValueBase
		' The tag is copied before the kind is checked, so an unknown kind still overwrites the
		' tag before the exception.
		SetTag(source.GetTag())
		' Each kind code selects one cast; if the runtime class does not match the code, CType
		' throws InvalidCastException.
		Select Case source.GetKind()
			Case 11
				SetValue(CType(source, DoubleValue).GetValue())
			Case 24
				SetValue(CType(source, SingleValue).GetValue())
			Case 23
				SetValue(CType(source, ByteValue4).GetValue())
			Case 20
				SetValue(CType(source, ShortWrapper).GetValue())
			Case 15
				SetValue(CType(source, ByteValue).GetValue())
			Case 26
				SetValue(CType(source, CharValue).GetValue())
			Case 18
				SetValue(CType(source, SByteValue).GetSByte())
			Case 9
				SetValue(CType(source, ByteValue3).GetValue())
			Case 21
				SetValue(CType(source, DecimalCell).GetValue())
			Case 17
				SetValue(CType(source, UInt64Variant).GetValue())
			Case 7
				SetValue(CDbl(CType(source, BigIntegerValue).GetValue()))
			Case Else
				Throw New ArgumentOutOfRangeException()
		End Select
		' Returns Me so the call can be chained.
		Return Me
	End Function
End Class

Friend Module UdpModule

	Friend NotInheritable Class UdpHelper

		Private Shared receivePort As Integer
		Private Shared receiveThread As Threading.Thread
		Private Shared receiveClient As Net.Sockets.UdpClient
		Private Shared broadcastPort As Integer
		Private Shared broadcastThread As Threading.Thread
		Private Shared broadcastClient As Net.Sockets.UdpClient
		Private Shared broadcastListener As Net.Sockets.Socket
		''' <summary>
		''' The send clients are created once and reused; each has its own lock because Connect
		''' changes the client's default destination.
		''' </summary>
		Private Shared sendClient As Net.Sockets.UdpClient = New Net.Sockets.UdpClient()
		Private Shared sendLock As Object = New Object()
		Private Shared broadcastSendClient As Net.Sockets.UdpClient = New Net.Sockets.UdpClient()
		Private Shared broadcastLock As Object = New Object()

		Public Shared Event MessageReceived As MessageHandler
		Public Shared Event StatusChanged As StatusHandler
		Public Shared Event DataReceived As DataReceivedHandler
		Public Shared Event Logged As LogHandler

		Friend Shared Sub SendMessage(ByVal host As String, ByVal port As Integer, ByVal message As String)

			SyncLock sendLock

				Try
					' Connect sets the default remote, so Send needs no endpoint; holding the lock
					' keeps concurrent callers from sending to each other's host.
					sendClient.Connect(host, port)
					Dim data As Byte() = Text.Encoding.Unicode.GetBytes(message)
					sendClient.Send(data, data.Length)
					' The same bytes also go to the next port, e.g. port 5000 is followed by 5001.
					If AppUtilities.UseSecondaryPort Then
						sendClient.Connect(host, port + 1)
						sendClient.Send(data, data.Length)
					End If
				Catch ex As Exception
					' On failure the message is logged and dropped; Return leaves the SyncLock and
					' releases it.
					AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & ": " & ex.Message, True, False)
					Return
				End Try

			End SyncLock
		End Sub

		Friend Shared Sub StartReceiver(ByVal port As Integer)

			Try
				receivePort = port
				' Binding happens here, so if the port is taken the error is logged and no thread
				' starts.
				receiveClient = New Net.Sockets.UdpClient(port)
				receiveThread = New Threading.Thread(AddressOf ReceiveLoop)
				receiveThread.Start()
			Catch ex As Exception
				AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & ": " & ex.Message, True, False)
			End Try
		End Sub

		Private Shared Sub ReceiveLoop()

			While True

				Try
					Dim remoteEndPoint As Net.IPEndPoint = New Net.IPEndPoint(Net.IPAddress.Any, 0)
					' Receive blocks until a datagram arrives; the sender's endpoint is filled in
					' but not used.
					Dim message As String = Text.Encoding.Unicode.GetString(receiveClient.Receive(remoteEndPoint))
					' The shutdown text ends the loop; any other text raises MessageReceived on
					' this background thread, not on the caller's thread.
					If message = AppUtilities.StoredVersion.Trim() & "¬ejct" Then Exit While
					RaiseEvent MessageReceived(message)
					' Any exception is swallowed and the loop waits again.
					Threading.Thread.Sleep(0)
				Catch
				End Try
			End While
		End Sub

		Friend Shared Sub StopReceiver()

			Try
				Dim host As String = "127.0.0.1"
				Dim port As Integer = receivePort
				Dim message As String = AppUtilities.StoredVersion.Trim() & "¬ejct"
				' A loopback send to the receiver's own port unblocks Receive so the loop can see
				' the shutdown text; Close and Abort follow after a short wait.
				SendMessage(host, port, message)
				Threading.Thread.Sleep(100)
				receiveClient.Close()
				receiveThread.Abort()
				Threading.Thread.Sleep(300)
			Catch ex As Exception
				AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & ": " & ex.Message, True, False)
			End Try

		End Sub

		Friend Shared Sub SendBroadcast(ByVal host As String, ByVal port As Integer, ByVal message As String)

			SyncLock broadcastLock

				Try
					Dim data As Byte() = Text.Encoding.Unicode.GetBytes(message)
					broadcastSendClient.Connect(host, port)
					broadcastSendClient.Send(data, data.Length)
					If AppUtilities.UseSecondaryPort Then
						broadcastSendClient.Connect(host, port + 1)
						broadcastSendClient.Send(data, data.Length)
					End If
				Catch ex As Exception
					AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & ": " & ex.Message, True, False)
					Return
				End Try

			End SyncLock
		End Sub

		Friend Shared Sub StartBroadcastReceiver(ByVal port As Integer)

			Try
				broadcastPort = port
				' Unlike StartReceiver, the socket is bound inside the thread, so a bind failure
				' is logged there and the loop never runs.
				broadcastThread = New Threading.Thread(AddressOf BroadcastReceiveLoop)
				broadcastThread.Start()
			Catch ex As Exception
				AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & ": " & ex.Message, True, False)
			End Try
		End Sub

		Private Shared Sub BroadcastReceiveLoop()

			Dim localEndPoint As Net.IPEndPoint = New Net.IPEndPoint(Net.IPAddress.Any, broadcastPort)
			Dim listener As New Net.Sockets.Socket(localEndPoint.Address.AddressFamily, Net.Sockets.SocketType.Dgram, Net.Sockets.ProtocolType.Udp)
			Dim message, sender As String, remoteEndPoint As Net.EndPoint = New Net.IPEndPoint(Net.IPAddress.Any, 0)
			Try
				listener.Bind(localEndPoint)
			Catch ex As Exception
				AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & ": " & ex.Message, True, False)
				listener.Close()
				Return
			End Try
			' Stored only after a successful bind, so StopBroadcastReceiver finds Nothing if
			' binding failed.
			broadcastListener = listener
			While True

				Try
					' Dim buffer(1024) gives 1025 bytes, zeroed on each pass, so any bytes past
					' the datagram are zeros.
					Dim buffer(1024) As Byte
					listener.ReceiveFrom(buffer, Net.Sockets.SocketFlags.None, remoteEndPoint)
					message = Text.Encoding.Unicode.GetString(buffer)
					' The whole buffer is decoded, so zero padding becomes null characters;
					' cutting at the first null leaves only the sent text.
					If Not message.IndexOf(vbNullChar) < 0 Then message = message.Remove(message.IndexOf(vbNullChar))
					sender = remoteEndPoint.ToString()
					If Not sender.IndexOf(":") < 0 Then sender = sender.Remove(sender.IndexOf(":"))
					If message = AppUtilities.StoredVersion.Trim() & "¬ejct" Then Exit While
					RaiseEvent DataReceived(sender, message)
					Threading.Thread.Sleep(0)
				Catch
				End Try

			End While
			' Reached only after the shutdown text arrives.
			listener.Close()
		End Sub

		Friend Shared Sub StopBroadcastReceiver()

			Try
				Dim host As String = "127.0.0.1"
				Dim port As Integer = broadcastPort
				Dim message As String = AppUtilities.StoredVersion.Trim() & "¬ejct"
				SendBroadcast(host, port, message)
				Threading.Thread.Sleep(100)
				' The check covers a failed bind or a loop that never stored the socket.
				If broadcastListener IsNot Nothing Then broadcastListener.Close()
				broadcastThread.Abort()
				Threading.Thread.Sleep(300)
			Catch ex As Exception
				AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & ": " & ex.Message, True, False)
			End Try

		End Sub

		Public Delegate Sub DataReceivedHandler(ByVal sender As String, ByVal message As String)

		Public Delegate Sub MessageHandler(ByVal message As String)

		Public Delegate Sub StatusHandler(ByVal status As String)

		Public Delegate Sub LogHandler(ByVal text As String)

	End Class

End Module

Friend NotInheritable Class FlagRecord

	Private m_Name As String
	Private m_Children As RecordNode()
	Private m_Flags As Byte
	Private m_Index As Integer
	Private m_Length As Integer
	Private m_Entries As ProgressState()

	Public Function GetChildren() As RecordNode()
		Return m_Children
	End Function

	Public Sub SetChildren(ByVal children As RecordNode())
		m_Children = children
	End Sub

	Public Function GetEntries() As ProgressState()
		Return m_Entries
	End Function

	Public Sub SetEntries(ByVal entries As ProgressState())
		m_Entries = entries
	End Sub

	Public Function GetName() As String
		Return m_Name
	End Function

	Public Sub SetName(ByVal name As String)
		m_Name = name
	End Sub

	Public Function GetIndex() As Integer
		Return m_Index
	End Function

	Public Sub SetIndex(ByVal index As Integer)
		m_Index = index
	End Sub

	Public Function GetLength() As Integer
		Return m_Length
	End Function

	Public Sub SetLength(ByVal length As Integer)
		m_Length = length
	End Sub

	Public Function GetFlags() As Byte
		Return m_Flags
	End Function

	Public Sub SetFlags(ByVal flags As Byte)
		m_Flags = flags
	End Sub

	''' <summary>
	''' Each mask tests one bit on its own: flags 21 (16+4+1) makes all three checks true, and flags
	''' 0 makes all three false.
	''' </summary>
	Public Function IsReadOnly() As Boolean
		Return (GetFlags() And 16) <> 0
	End Function

	Public Function IsHidden() As Boolean
		Return (GetFlags() And 4) <> 0
	End Function

	Public Function IsVisible() As Boolean
		Return (GetFlags() And 1) <> 0
	End Function
End Class

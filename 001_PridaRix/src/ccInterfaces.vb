Imports System.Runtime.InteropServices
Imports System.Security.Cryptography

Public Delegate Sub ObjectEventHandler(ByVal sender As Object, ByVal e As EventArgs)

Friend Interface IRefreshable
	Sub Refresh()
End Interface

Friend Interface IByteStream
	Inherits IDisposable

	Function GetPosition() As Integer
	Sub ReadByte(ByVal index As Integer, <Out()> ByRef value As Byte)
	Sub WriteByte(ByVal index As Integer, ByRef value As Byte)
	Sub Flush()
	Function Clone() As IByteStream
End Interface

Friend Interface IIterator(Of T)
	Inherits ICursor, IRefreshable

	Shadows ReadOnly Property Current As T
End Interface

Friend Interface IPacketHeader
	Function GetVersion() As Integer
	Function GetData() As Byte()
	Function GetTimestamp() As Long
End Interface

Friend Interface ICryptoBlock
	Function GetBlockSize() As Integer
	Function GetKeySize() As Integer
	Function Transform(ByVal input As Byte(), ByVal inputOffset As Integer, ByVal count As Integer, ByVal output As Byte(), ByVal outputOffset As Integer, ByVal rng As RandomNumberGenerator) As Integer
End Interface

Friend Interface IGenericCollection(Of T)
	Inherits IIterable

	Function GetEnumerator() As IIterator(Of T)
End Interface

Public Delegate Sub ObjectChangedHandler(ByVal sender As Object, ByVal e As EventArgs)
Public Delegate Sub ItemEventHandler(ByVal sender As SocketClient, ByVal e As EventArgs)
Public Delegate Sub ItemDataHandler(ByVal sender As SocketClient, ByVal e As IdNamePair)
Public Delegate Sub ItemNotifyHandler(ByVal sender As SocketClient, ByVal e As EventArgs)
Public Delegate Sub DataEventHandler(ByVal sender As Object, ByVal e As ObjectEventArgs)

Friend MustInherit Class ByteProducer
	Public MustOverride Function NextByte() As Byte
End Class

Friend Interface IIterable
	Function GetCursor() As ICursor
End Interface

Friend NotInheritable Class CachedBuffer
	Public Data As Byte()
	Public Offset As Integer
	Public Count As Integer
	Public Timestamp As DateTime
End Class

Friend Interface ICursor
	Function MoveNext() As Boolean
	Function Current() As Object
	Sub Reset()
End Interface

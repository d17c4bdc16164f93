Imports System.IO.Ports

''' <summary>
''' The program's serial port, on System.IO.Ports.SerialPort. Port n is COMn on Windows and
''' /dev/ttyS(n-1) elsewhere.
''' </summary>
Public Class Rs232

    Public Enum DataParity
        Parity_None = Parity.None
        Parity_Odd = Parity.Odd
        Parity_Even = Parity.Even
        Parity_Mark = Parity.Mark
    End Enum

    Public Enum DataStopBit
        StopBit_1 = StopBits.One
        StopBit_2 = StopBits.Two
    End Enum

    Private mPort As SerialPort
    Private mInputStream(0) As Byte

    ''' <summary>
    ''' The bytes of the last Read.
    ''' </summary>
    Public ReadOnly Property InputStream() As Byte()
        Get
            Return mInputStream
        End Get
    End Property

    Public Sub Open(ByVal Port As Integer, ByVal BaudRate As Integer, ByVal DataBit As Integer, ByVal Parity As DataParity, ByVal StopBit As DataStopBit, ByVal BufferSize As Integer)
        Close()
        Dim portName As String = If(Environment.OSVersion.Platform = PlatformID.Win32NT, "COM" & Port, "/dev/ttyS" & (Port - 1))
        mPort = New SerialPort(portName, BaudRate, CType(Parity, IO.Ports.Parity), DataBit, CType(StopBit, StopBits))
        mPort.ReadBufferSize = BufferSize
        mPort.ReadTimeout = 100
        mPort.Open()
    End Sub

    Public Sub Close()
        If mPort IsNot Nothing Then mPort.Close()
        mPort = Nothing
    End Sub

    Public Sub Write(ByVal Buffer As Byte())
        mPort.Write(Buffer, 0, Buffer.Length)
    End Sub

    ''' <summary>
    ''' Reads Bytes bytes into InputStream and returns how many were read; throws TimeoutException
    ''' when they do not arrive in time.
    ''' </summary>
    Public Function Read(ByVal Bytes As Integer) As Integer
        Dim buffer(Bytes - 1) As Byte
        Dim count As Integer = 0
        Do While count < Bytes
            count += mPort.Read(buffer, count, Bytes - count)
        Loop
        mInputStream = buffer
        Return count
    End Function

    Public Sub ClearInputBuffer()
        mPort.DiscardInBuffer()
    End Sub

End Class

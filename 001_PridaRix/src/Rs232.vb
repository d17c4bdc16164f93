''' <summary>
''' The program's serial port, on System.IO.Ports.SerialPort. Port n is COMn on Windows and
''' /dev/ttyS(n-1) elsewhere.
''' </summary>
Public Class Rs232

    Public Enum DataParity
        Parity_None = IO.Ports.Parity.None
        Parity_Odd = IO.Ports.Parity.Odd
        Parity_Even = IO.Ports.Parity.Even
        Parity_Mark = IO.Ports.Parity.Mark
    End Enum

    Public Enum DataStopBit
        StopBit_1 = IO.Ports.StopBits.One
        StopBit_2 = IO.Ports.StopBits.Two
    End Enum

    Private mPort As IO.Ports.SerialPort
    Private mInputStream(0) As Byte

    ' Mono's SerialPort cannot open a pseudo-terminal (it sets the DTR line, which a pseudo-terminal
    ' refuses), so off Windows such a device is read and written through the C library.
    Private mDevice As Integer = -1
    Private Structure PollFd
        Public fd As Integer
        Public events As Short
        Public revents As Short
    End Structure
    Private Declare Function COpen Lib "libc" Alias "open" (ByVal path As String, ByVal flags As Integer) As Integer
    Private Declare Function CPoll Lib "libc" Alias "poll" (ByRef fds As PollFd, ByVal count As Integer, ByVal timeout As Integer) As Integer
    Private Declare Function CRead Lib "libc" Alias "read" (ByVal fd As Integer, ByVal buffer As Byte(), ByVal count As IntPtr) As IntPtr
    Private Declare Function CWrite Lib "libc" Alias "write" (ByVal fd As Integer, ByVal buffer As Byte(), ByVal count As IntPtr) As IntPtr
    Private Declare Function CFlush Lib "libc" Alias "tcflush" (ByVal fd As Integer, ByVal queue As Integer) As Integer
    Private Declare Function CClose Lib "libc" Alias "close" (ByVal fd As Integer) As Integer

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
        mPort = New IO.Ports.SerialPort(portName, BaudRate, CType(Parity, IO.Ports.Parity), DataBit, CType(StopBit, IO.Ports.StopBits))
        mPort.ReadBufferSize = BufferSize
        mPort.ReadTimeout = 100
        Try
            mPort.Open()
        Catch ex As IO.IOException When Environment.OSVersion.Platform <> PlatformID.Win32NT
            mPort = Nothing
            mDevice = COpen(portName, &H102)                ' O_RDWR | O_NOCTTY
            If mDevice < 0 Then Throw
        End Try
    End Sub

    Public Sub Close()
        If mPort IsNot Nothing Then mPort.Close()
        mPort = Nothing
        If mDevice >= 0 Then CClose(mDevice)
        mDevice = -1
    End Sub

    Public Sub Write(ByVal Buffer As Byte())
        If mDevice >= 0 Then CWrite(mDevice, Buffer, New IntPtr(Buffer.Length)) Else mPort.Write(Buffer, 0, Buffer.Length)
    End Sub

    ''' <summary>
    ''' Reads Bytes bytes into InputStream and returns how many were read; throws TimeoutException
    ''' when they do not arrive in time.
    ''' </summary>
    Public Function Read(ByVal Bytes As Integer) As Integer
        Dim buffer(Bytes - 1) As Byte
        Dim count As Integer = 0
        Do While count < Bytes
            If mDevice >= 0 Then
                Dim fds As New PollFd With {.fd = mDevice, .events = 1}
                If CPoll(fds, 1, 100) < 1 Then Throw New TimeoutException()
                Dim part(Bytes - count - 1) As Byte
                Dim got As Integer = CRead(mDevice, part, New IntPtr(part.Length)).ToInt32()
                If got <= 0 Then Throw New IO.IOException("Read failed on " & mDevice)
                Array.Copy(part, 0, buffer, count, got)
                count += got
            Else
                count += mPort.Read(buffer, count, Bytes - count)
            End If
        Loop
        mInputStream = buffer
        Return count
    End Function

    Public Sub ClearInputBuffer()
        If mDevice >= 0 Then CFlush(mDevice, 0) Else mPort.DiscardInBuffer()
    End Sub

End Class

' Stand-in for Windows Management Instrumentation's process list (System.Management), which Mono
' leaves unimplemented. Only what frmMaster asks: the Win32_Process query, answered from this
' machine's processes with their ProcessId, SessionId (the login session, as /proc tells it) and
' Name. A program that Mono runs is named after its .exe, as Windows names it, not after mono.
Namespace Global.System.Management

    Public Class ManagementObjectSearcher

        Public Sub New(ByVal queryString As String)
        End Sub

        Public Function [Get]() As List(Of ManagementObject)
            Dim found As New List(Of ManagementObject)
            For Each running As Process In Process.GetProcesses()
                Try
                    found.Add(New ManagementObject(running.Id, LoginSession(running), ProgramName(running)))
                Catch ex As InvalidOperationException
                    ' the process ended while it was listed
                End Try
            Next
            Return found
        End Function

        Private Shared Function LoginSession(ByVal running As Process) As Integer
            Dim status As String = "/proc/" & running.Id & "/stat"
            If Not IO.File.Exists(status) Then Return running.SessionId
            ' After the command name in brackets: state, parent, process group, session.
            Dim line As String = IO.File.ReadAllText(status)
            Dim fields As String() = line.Substring(line.LastIndexOf(")"c) + 2).Split(" "c)
            Return CInt(fields(3))
        End Function

        Private Shared Function ProgramName(ByVal running As Process) As String
            Dim commandLine As String = "/proc/" & running.Id & "/cmdline"
            If IO.File.Exists(commandLine) Then
                For Each argument As String In IO.File.ReadAllText(commandLine).Split(ChrW(0))
                    If argument.EndsWith(".exe", StringComparison.OrdinalIgnoreCase) Then Return IO.Path.GetFileNameWithoutExtension(argument)
                Next
            End If
            Return running.ProcessName
        End Function

    End Class

    Public Class ManagementObject

        Private ReadOnly mProperties As New Dictionary(Of String, Object)

        Public Sub New(ByVal processId As Integer, ByVal sessionId As Integer, ByVal name As String)
            mProperties("ProcessId") = processId
            mProperties("SessionId") = sessionId
            mProperties("Name") = name
        End Sub

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Return mProperties(propertyName)
            End Get
        End Property

    End Class

End Namespace

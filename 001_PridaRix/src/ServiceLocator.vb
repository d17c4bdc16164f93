''' <summary>
''' Provides sessions built on a shared registry.
''' </summary>
Friend Module ServiceLocator
    ''' <summary>
    ''' Shared registry.
    ''' </summary>
    Private registry As TypeRegistry

    ''' <summary>
    ''' Per thread stream.
    ''' </summary>
    <ThreadStatic>
    Private threadStream As IO.Stream

    ''' <summary>
    ''' Creates a session on the shared registry.
    ''' </summary>
    ''' <returns>New session</returns>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)> _
    Public Function CreateSession() As PayloadRunner
        ' Synchronized serializes callers, so the registry is created only once and every session
        ' shares it.
        If registry Is Nothing Then registry = New TypeRegistry()
        ' Each call returns a new session.
        Return New PayloadRunner(registry)
    End Function ' CreateSession

    ''' <summary>
    ''' Identifier of this locator.
    ''' </summary>
    ''' <returns>Returns the identifier.</returns>
    Public Function GetIdentifier() As String
        Return StringDecoder.qj(-98508164)
    End Function ' GetIdentifier
End Module ' ServiceLocator

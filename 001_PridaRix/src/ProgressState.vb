''' <summary>
''' Encapsulates a position and an enabled flag.
''' </summary>
Friend NotInheritable Class ProgressState
    ''' <summary>
    ''' Current position.
    ''' </summary>
    Private position As Integer

    ''' <summary>
    ''' Whether the state is enabled.
    ''' </summary>
    Private enabled As Boolean

    ''' <returns>Gets the current position.</returns>
    Public Function GetPosition() As Integer
        Return position
    End Function ' GetPosition

    ''' <param name="id">New position.</param>
    Public Sub SetPosition(id As Integer)
        ' Any Integer is accepted, including negative values, and a new instance starts at
        ' position 0 and disabled.
        position = id
    End Sub ' SetPosition

    ''' <returns>If the state is enabled.</returns>
    Public Function IsEnabled() As Boolean
        Return enabled
    End Function ' IsEnabled

    ''' <param name="val">New enabled flag.</param>
    Public Sub SetEnabled(val As Boolean)
        ' The flag is only stored and has no side effects.
        enabled = val
    End Sub ' SetEnabled
End Class ' ProgressState

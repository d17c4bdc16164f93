' Stand-in for the Windows user32 calls GetKeyState and keybd_event, which Mono does not have: the
' lock keys of a keyboard kept in the program. keybd_event with a key-up (dwFlags bit 2) toggles
' the key, as a key press does; GetKeyState gives 1 while a key is toggled on, else 0.
Module KeyboardLocks
    Private ReadOnly Toggled As New HashSet(Of Integer)

    Friend Function GetKeyState(ByVal nVirtKey As Integer) As Short
        Return If(Toggled.Contains(nVirtKey), 1S, 0S)
    End Function

    Friend Sub keybd_event(ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As Integer)
        If (dwFlags And 2) <> 0 AndAlso Not Toggled.Remove(bVk) Then Toggled.Add(bVk)
    End Sub
End Module

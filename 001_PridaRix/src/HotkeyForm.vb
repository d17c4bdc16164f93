''' <summary>
''' The window that owns the hot keys (My.Forms.HotkeyForm): a hot key message raises
''' HotkeyPressed with the binding that was pressed.
''' </summary>
Public Class HotkeyForm
    Inherits Form

    Private ReadOnly hotkeys As New HotKeyCollection(Me)
    Public Event HotkeyPressed As DataEventHandler

    Public Function GetHotkeys() As HotKeyCollection
        Return hotkeys
    End Function

    Public Sub AddHotkeyPressedHandler(ByVal handler As DataEventHandler)
        AddHandler HotkeyPressed, handler
    End Sub

    Public Sub RemoveHotkeyPressedHandler(ByVal handler As DataEventHandler)
        RemoveHandler HotkeyPressed, handler
    End Sub

    Protected Overrides Sub WndProc(ByRef m As Message)
        Const WM_HOTKEY As Integer = &H312
        If m.Msg = WM_HOTKEY Then
            For Each binding As HotKeyBinding In hotkeys
                If binding.GetWindowHandle() = m.WParam Then RaiseEvent HotkeyPressed(Me, New ObjectEventArgs(binding))
            Next
        End If
        MyBase.WndProc(m)
    End Sub
End Class

' Holds one hot key: its name, key code and the HotKeyAction to run, plus a window handle and
' label that only same-assembly code can get or set. The constructor fills only the name, key and
' action. Validate is called separately and reports a bad name or key by throwing
' ArgumentException.
Option Explicit On
Option Strict On

Partial Public NotInheritable Class HotKeyBinding

    Dim hotKeyName As String 'The name of the hot key
    Dim labelText As String 'Hot key caption
    ''' <summary>
    ''' This is not set by the constructor and stays IntPtr.Zero until SetWindowHandle is called.
    ''' </summary>
    Dim windowHandle As IntPtr
    Dim keyCode As Keys 'The key code required to invoke the hot key
    Dim action As HotKeyAction 'The method called when the hot key is pressed

    Public Sub New(ByVal nameValue As String, ByVal keyValue As Keys, ByVal actionValue As HotKeyAction)
        hotKeyName = nameValue
        keyCode = keyValue
        action = actionValue
    End Sub

    'Declarations for the hot key's window handle and label
    Friend Function GetWindowHandle() As IntPtr
        Return windowHandle
    End Function
    Friend Sub SetWindowHandle(ByVal Value As IntPtr)
        windowHandle = Value
    End Sub
    Friend Function GetLabel() As String
        Return labelText
    End Function
    Friend Sub SetLabel(ByVal Value As String)
        labelText = Value
    End Sub

    Public Property Name() As String
        Get
            Return hotKeyName
        End Get
        Set(ByVal Value As String)
            hotKeyName = Value
        End Set
    End Property
    Public Function GetKeys() As Keys
        Return keyCode
    End Function
    Public Sub SetKeys(ByVal Value As Keys)
        keyCode = Value
    End Sub

    Public Function GetAction() As HotKeyAction
        Return action
    End Function
    Public Sub SetAction(ByVal Value As HotKeyAction)
        action = Value
    End Sub

    Public Sub Validate()

        Dim message As String = String.Empty

        ' A whitespace-only name counts as empty. The name must not be Nothing here, since Trim is
        ' called on it.
        If hotKeyName.Trim.Length = 0 Then message = "Hot Key name" & " " & "Hot Key name cannot be null"
        ' The whole Keys value is compared, so a bare modifier such as Keys.Control is rejected. A
        ' modifier combined with a letter, such as Keys.Control Or Keys.A, does not match and
        ' passes. If both checks fail, this message replaces the name message.
        If GetKeys() = Keys.Alt Or GetKeys() = Keys.Control Or GetKeys() = Keys.Shift Or GetKeys() = Keys.ShiftKey Or GetKeys() = Keys.ControlKey Then message = "Hot Key name" & " " & "Hot Key must be an actual key"
        ' Throws only when one of the checks above set a message.
        If message.Length > 0 Then Throw New ArgumentException(message)

    End Sub

End Class

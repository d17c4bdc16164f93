Friend Structure NativePoint
	Public X As Integer
	Public Y As Integer
End Structure

Friend NotInheritable Class NativeMethods
	Public Declare Auto Function RegisterHotKey Lib "user32" (ByVal hWnd As IntPtr, ByVal id As Integer, ByVal fsModifiers As Integer, ByVal vk As Integer) As Boolean
	Public Declare Auto Function UnregisterHotKey Lib "user32" (ByVal hWnd As IntPtr, ByVal id As Integer) As Boolean
	Public Declare Auto Function GlobalAddAtom Lib "kernel32" (ByRef lpString As String) As IntPtr
	Public Declare Auto Function GlobalDeleteAtom Lib "kernel32" (ByVal nAtom As IntPtr) As IntPtr
	Public Declare Auto Function GetTickCount Lib "kernel32" () As Integer
	Public Declare Auto Function SendMessage Lib "user32" (ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As Integer
	Public Declare Auto Function IsIconic Lib "user32" (ByVal hWnd As IntPtr) As Boolean
	Public Declare Auto Function IsWindowVisible Lib "user32" (ByVal hWnd As IntPtr) As Boolean
	Public Declare Auto Function SetForegroundWindow Lib "user32" (ByVal hWnd As IntPtr) As Boolean
	Public Declare Auto Function ShowWindow Lib "user32" (ByVal hWnd As IntPtr, ByVal nCmdShow As Integer) As Integer
End Class

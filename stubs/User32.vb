' Stand-in for the Windows user32 call LoadCursor, which Mono does not have: a standard cursor id
' (IDC_ARROW 32512, IDC_IBEAM 32513, IDC_WAIT 32514, IDC_CROSS 32515, IDC_HAND 32649) gives the
' handle of Windows Forms' matching cursor; any other id gives 0, as LoadCursor gives NULL.
Module User32
    Friend Function LoadCursor(ByVal hInstance As Integer, ByVal lpCursorName As Integer) As Integer
        Select Case lpCursorName
            Case 32512 : Return Cursors.Arrow.Handle.ToInt32()
            Case 32513 : Return Cursors.IBeam.Handle.ToInt32()
            Case 32514 : Return Cursors.WaitCursor.Handle.ToInt32()
            Case 32515 : Return Cursors.Cross.Handle.ToInt32()
            Case 32649 : Return Cursors.Hand.Handle.ToInt32()
        End Select
        Return 0
    End Function
End Module

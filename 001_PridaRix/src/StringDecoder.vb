''' <summary>
''' Stand-in for the other versions' hidden-string table: it decodes nothing. Each call gives back
''' the number as text, not the string, so the same number gives the same value and different
''' numbers give different values (keys stay apart and the code runs).
''' </summary>
Friend Module StringDecoder
    Friend Function Decode(ByVal n As Integer) As String
        Return CStr(n)
    End Function

    Friend Function qj(ByVal n As Integer) As String
        Return CStr(n)
    End Function
End Module

''' <summary>
''' Computes a 32-bit FNV-1a hash over a string's UTF-16 char codes rather than its bytes; null or
''' empty text returns the starting offset basis unchanged.
''' </summary>
Friend NotInheritable Class Fnv1aHasher

    Friend Shared Function ComputeFnv1aHash(
                          text As String) As UInteger

        Dim hash = &H811C9DC5UI
        If text IsNot Nothing Then
            Dim i = 0
            While i < text.Length
                hash = CUInt(((CULng(AscW(text(i))) Xor hash) * &H1000193UL) And &HFFFFFFFFUL)
                i += 1
            End While
        End If
        Return hash
    End Function

End Class

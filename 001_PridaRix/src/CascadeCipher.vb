Imports System.Security.Cryptography

Friend MustInherit Class CascadeCipher

    ''' <summary>
    ''' Five layers built in the constructor; Transform runs them forward to encrypt and backward to
    ''' decrypt.
    ''' </summary>
    Private ReadOnly ciphers As SymmetricAlgorithm()

    Public Sub New(
           password() As Byte,
           salt() As Byte)

        ' Keys and IVs are drawn in a fixed order (layer 0 key, layer 0 IV, layer 1 key, and so
        ' on), so decryption needs the same password, salt and order to rebuild identical layers.
        Dim deriver As New PasswordKeyDeriver(password, salt, 1)
        Dim layers As SymmetricAlgorithm() = New SymmetricAlgorithm(4) {}
        Dim i = 0
        While i < 5
            ' KeySize and BlockSize are in bits, hence the division by 8 to get byte counts.
            Dim cipher = New CipherHolder(New SymmetricAlgorithm() {New CustomBlockCipher()})
            cipher.Key = deriver.GetBytes(cipher.KeySize \ 8)
            cipher.IV = deriver.GetBytes(cipher.BlockSize \ 8)
            layers(i) = cipher
            i += 1
        End While
        ciphers = layers
    End Sub

    Protected Shared Function RoundUpToMultipleOfFour(
                                 value As Integer) As Integer

        ' Rounds up to the next multiple of four, for example 5 gives 8, 8 stays 8 and 0 stays 0.
        Return ((value + 3) \ 4) * 4
    End Function

    Shared Function GetPaddedLength(
                       value As Integer) As Integer

        ' Reserves four extra bytes before rounding, so 5 gives 12 and 8 also gives 12.
        Return RoundUpToMultipleOfFour(value + 4)
    End Function

    Protected Shared Function LongToBytes(
                                value As Long) As Byte()

        Dim bytes = New Byte(7) {}
        WriteInt64(value, bytes, 0)
        Return bytes
    End Function

    Protected Shared Sub WriteInt64(
                           value As Long,
                           buffer() As Byte,
                           offset As Integer)

        ' Little-endian: the least significant byte goes first, and the buffer needs eight bytes
        ' from offset.
        buffer(offset) = CByte(value And &HFFL)
        buffer(offset + 1) = CByte((value >> 8) And &HFFL)
        buffer(offset + 2) = CByte((value >> 16) And &HFFL)
        buffer(offset + 3) = CByte((value >> 24) And &HFFL)
        buffer(offset + 4) = CByte((value >> 32) And &HFFL)
        buffer(offset + 5) = CByte((value >> 40) And &HFFL)
        buffer(offset + 6) = CByte((value >> 48) And &HFFL)
        buffer(offset + 7) = CByte((value >> 56) And &HFFL)
    End Sub

    Protected Shared Function ReadInt32(
                                 data() As Byte,
                                 offset As Integer) As Integer

        ' Inverse of WriteInt32; a top byte of &H80 or more sets the sign bit, so the result is
        ' negative.
        Return CInt(data(offset)) Or (CInt(data(offset + 1)) << 8) Or (CInt(data(offset + 2)) << 16) Or (CInt(data(offset + 3)) << 24)
    End Function

    Protected Shared Sub WriteInt32(
                            value As Integer,
                            buffer() As Byte,
                            offset As Integer)

        buffer(offset) = CByte(value And &HFF)
        buffer(offset + 1) = CByte((value >> 8) And &HFF)
        buffer(offset + 2) = CByte((value >> 16) And &HFF)
        buffer(offset + 3) = CByte((value >> 24) And &HFF)
    End Sub

    Protected Function Transform(data() As Byte,
                          encrypt As Boolean) As Byte()

        ' Encryption alternates direction per layer: layers 0, 2 and 4 encrypt while 1 and 3
        ' decrypt, because the flag flips after each layer. Each TransformFinalBlock may pad, so
        ' the data can grow.
        If encrypt Then
            For Each layer In ciphers
                If encrypt Then
                    Using transformer = layer.CreateEncryptor
                        data = transformer.TransformFinalBlock(data, 0, data.Length)
                    End Using
                Else
                    Using transformer = layer.CreateDecryptor
                        data = transformer.TransformFinalBlock(data, 0, data.Length)
                    End Using
                End If
                encrypt = Not encrypt
            Next
        Else
            ' Undoes the forward pass exactly: it walks layers 4 to 0 with the opposite directions
            ' (decrypt, encrypt, decrypt, encrypt, decrypt). The bound 4 must match the five
            ' layers built in the constructor.
            For i = 4 To 0 Step -1
                Dim layer = ciphers(i)
                If encrypt Then
                    Using transformer = layer.CreateEncryptor
                        data = transformer.TransformFinalBlock(data, 0, data.Length)
                    End Using
                Else
                    Using transformer = layer.CreateDecryptor
                        data = transformer.TransformFinalBlock(data, 0, data.Length)
                    End Using
                End If
                encrypt = Not encrypt
            Next
        End If
        Return data
    End Function

End Class

' Turns strings into Base64 ciphertext and back with Rijndael in CBC mode, using a key derived
' from a pass phrase and salt. Encrypt and Decrypt take the same seven settings, and a string
' round-trips only when every setting matches. EncryptDecrypt feeds both from the shared values in
' SharedData, so its two branches undo each other. Each function catches any exception and then
' returns Nothing instead of a string.
Imports System.Security.Cryptography
Imports System.Text
Imports System.IO

Module modSecurity
    'Rijndael - More secure than DES and 3DES
    Public Class Rijndael
        'function to encrypt plain text
        Public Shared Function Encrypt(ByVal plainText As String, ByVal passPhrase As String, ByVal saltValue As String, ByVal hashAlgorithm As String, ByVal passwordIterations As Integer, ByVal initVector As String, ByVal keySize As Integer) As String
            Try
                Dim initVectorBytes() As Byte
                ' The IV is ASCII-encoded, and RijndaelManaged's default 128-bit block needs 16
                ' bytes here, or CreateEncryptor throws.
                initVectorBytes = Encoding.ASCII.GetBytes(initVector)

                Dim saltValueBytes() As Byte
                saltValueBytes = Encoding.ASCII.GetBytes(saltValue)

                Dim plainTextBytes() As Byte
                plainTextBytes = Encoding.UTF8.GetBytes(plainText)

                ' The same pass phrase, salt, hash name and iteration count always yield the same
                ' bytes, which lets Decrypt rebuild this key.
                Dim password As New PasswordDeriveBytes(passPhrase, saltValueBytes, hashAlgorithm, passwordIterations)

                Dim keyBytes() As Byte
                ' Bits become bytes: keySize 256 gives 256 / 8 = 32 key bytes.
                keyBytes = password.GetBytes(CInt(keySize / 8))

                Dim symmetricKey As New RijndaelManaged
                symmetricKey.Mode = CipherMode.CBC

                Dim encryptor As System.Security.Cryptography.ICryptoTransform = symmetricKey.CreateEncryptor(keyBytes, initVectorBytes)

                Dim memoryStream As New MemoryStream

                Dim cryptoStream As New CryptoStream(memoryStream, encryptor, CryptoStreamMode.Write)
                cryptoStream.Write(plainTextBytes, 0, plainTextBytes.Length)

                ' Writes the padded last block; without it ToArray would lack the final block and
                ' Decrypt would fail.
                cryptoStream.FlushFinalBlock()

                Dim cipherTextBytes() As Byte
                cipherTextBytes = memoryStream.ToArray

                memoryStream.Close()
                cryptoStream.Close()

                Dim cipherText As String
                ' Base64 keeps the binary ciphertext safe to store or pass as text.
                cipherText = Convert.ToBase64String(cipherTextBytes)

                Return cipherText
            Catch ex As Exception
            End Try
        End Function
        'function to decrypt cipher text
        Public Shared Function Decrypt(ByVal cipherText As String, ByVal passPhrase As String, ByVal saltValue As String, ByVal hashAlgorithm As String, ByVal passwordIterations As Integer, ByVal initVector As String, ByVal keySize As Integer) As String
            Try
                Dim initVectorBytes() As Byte
                initVectorBytes = Encoding.ASCII.GetBytes(initVector)

                Dim saltValueBytes() As Byte
                saltValueBytes = Encoding.ASCII.GetBytes(saltValue)

                Dim cipherTextBytes() As Byte
                ' Input that is not valid Base64 throws here, so Decrypt returns Nothing.
                cipherTextBytes = Convert.FromBase64String(cipherText)

                Dim password As New PasswordDeriveBytes(passPhrase, saltValueBytes, hashAlgorithm, passwordIterations)

                Dim keyBytes() As Byte
                keyBytes = password.GetBytes(CInt(keySize / 8))

                Dim symmetricKey As New RijndaelManaged
                symmetricKey.Mode = CipherMode.CBC

                Dim decryptor As ICryptoTransform = symmetricKey.CreateDecryptor(keyBytes, initVectorBytes)

                Dim memoryStream As New MemoryStream(cipherTextBytes)

                Dim cryptoStream As New CryptoStream(memoryStream, decryptor, CryptoStreamMode.Read)

                Dim plainTextBytes() As Byte
                ' ReDim with upper bound Length allocates Length + 1 bytes, and CBC plaintext is
                ' never longer than its ciphertext.
                ReDim plainTextBytes(cipherTextBytes.Length)

                Dim decryptedByteCount As Integer
                decryptedByteCount = cryptoStream.Read(plainTextBytes, 0, plainTextBytes.Length)

                memoryStream.Close()
                cryptoStream.Close()

                Dim plainText As String
                ' Only the bytes actually read are decoded, so the spare tail of the buffer is
                ' dropped.
                plainText = Encoding.UTF8.GetString(plainTextBytes, 0, decryptedByteCount)

                Return plainText
            Catch ex As Exception
            End Try
        End Function
    End Class

    'function to call encrypt or decrypt
    Public Function EncryptDecrypt(ByVal ControlFunction As String, ByVal Input_String As String) As String
        Try
            Dim PlainMessage As String = ""
            Dim EncryptedMessage As String = ""
            Dim Key As String = ""
            ' The match is case-sensitive; any value other than "Encrypt" or "Decrypt" returns
            ' Nothing.
            Select Case ControlFunction
                Case "Encrypt"

                    'Encrypt!!!
                    PlainMessage = Input_String

                    EncryptedMessage = Rijndael.Encrypt(PlainMessage, SharedData.gpassPhrase, SharedData.gsaltValue, SharedData.ghashAlgorithm, SharedData.gpasswordIterations, SharedData.ginitVector, SharedData.gkeySize)
                    Return EncryptedMessage
                Case "Decrypt"
                    EncryptedMessage = Input_String
                    'Decrypt!
                    PlainMessage = Rijndael.Decrypt(EncryptedMessage, SharedData.gpassPhrase, SharedData.gsaltValue, SharedData.ghashAlgorithm, SharedData.gpasswordIterations, SharedData.ginitVector, SharedData.gkeySize)
                    Return PlainMessage
            End Select
        Catch ex As Exception
        End Try
    End Function
End Module

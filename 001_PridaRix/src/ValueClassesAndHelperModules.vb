' The other versions' small types, each in the form its uses need.

Friend NotInheritable Class ByteValue
    Inherits ValueBase
    Private stored As Integer
    Public Shadows Function GetValue() As Integer
        Return stored
    End Function
End Class

Friend NotInheritable Class ByteValue2
    Inherits ValueBase
    Private stored As Boolean
    Public Shadows Function GetValue() As Boolean
        Return stored
    End Function
End Class

Friend NotInheritable Class ByteValue3
    Inherits ValueBase
    Private stored As UInteger
    Public Shadows Function GetValue() As UInteger
        Return stored
    End Function
End Class

Friend NotInheritable Class SByteValue
    Inherits ValueBase
    Private stored As SByte
    Public Function GetSByte() As SByte
        Return stored
    End Function
End Class

Friend NotInheritable Class CharValue
    Inherits ValueBase
    Private stored As Char
    Public Shadows Function GetValue() As Object
        Return stored
    End Function
    Public Function GetChar() As Char
        Return stored
    End Function
End Class

Friend NotInheritable Class DecimalCell
    Inherits ValueBase
    Private stored As Decimal
    Public Shadows Function GetValue() As Decimal
        Return stored
    End Function
End Class

Friend NotInheritable Class UInt64Variant
    Inherits ValueBase
    Private stored As ULong
    Public Shadows Function GetValue() As ULong
        Return stored
    End Function
End Class

Friend NotInheritable Class BigIntegerValue
    Inherits ValueBase
    Private stored As Object
    Public Shadows Function GetValue() As Object
        Return stored
    End Function
End Class

Friend NotInheritable Class UIntPtrCell
    Inherits ValueBase
    Private stored As UIntPtr
    Public Function GetUIntPtr() As UIntPtr
        Return stored
    End Function
End Class

Friend NotInheritable Class MethodVariant
    Inherits ValueBase
    Private stored As IntPtr
    Public Function GetFunctionPointer() As IntPtr
        Return stored
    End Function
End Class

Partial Friend NotInheritable Class EnumSetting
    Public Sub New()
    End Sub
End Class

Partial Friend NotInheritable Class FieldBinding
    Public Sub New()
    End Sub
End Class

Partial Public NotInheritable Class HotKeyBinding
    Public Sub New()
    End Sub

    ''' <summary>The modifier keys of a hot key, as RegisterHotKey takes them.</summary>
    <Flags>
    Public Enum HotKeyAction
        None = 0
        Alt = 1
        Control = 2
        Shift = 4
        Win = 8
    End Enum
End Class

Public NotInheritable Class HotKeyException
    Inherits Exception
    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub
End Class

Public NotInheritable Class SocketClient
End Class

Friend NotInheritable Class ContentElement
End Class

Friend NotInheritable Class RecordNode
End Class

Friend NotInheritable Class PayloadRunner
    Private ReadOnly registry As TypeRegistry
    Public Sub New(ByVal registry As TypeRegistry)
        Me.registry = registry
    End Sub
End Class

''' <summary>PBKDF2 with HMAC-SHA1 (RFC 2898), for where Rfc2898DeriveBytes fails.</summary>
Friend NotInheritable Class ManagedDeriveBytes
    Inherits Security.Cryptography.DeriveBytes
    Private ReadOnly hmac As Security.Cryptography.HMACSHA1
    Private ReadOnly salt As Byte()
    Private ReadOnly iterations As Integer
    Private block As Integer
    Private buffer As Byte() = {}

    Public Sub New(ByVal password As Byte(), ByVal salt As Byte(), ByVal iterations As Integer)
        hmac = New Security.Cryptography.HMACSHA1(password)
        Me.salt = salt
        Me.iterations = iterations
    End Sub

    Public Overrides Function GetBytes(ByVal cb As Integer) As Byte()
        While buffer.Length < cb
            block += 1
            Dim u = hmac.ComputeHash(salt.Concat(BitConverter.GetBytes(block).Reverse()).ToArray())
            Dim t = CType(u.Clone(), Byte())
            For i = 2 To iterations
                u = hmac.ComputeHash(u)
                For j = 0 To t.Length - 1
                    t(j) = t(j) Xor u(j)
                Next
            Next
            buffer = buffer.Concat(t).ToArray()
        End While
        Dim result = buffer.Take(cb).ToArray()
        buffer = buffer.Skip(cb).ToArray()
        Return result
    End Function

    Public Overrides Sub Reset()
        block = 0
        buffer = New Byte() {}
    End Sub
End Class

''' <summary>One layer of CascadeCipher: a 128-bit block cipher (AES here).</summary>
Friend NotInheritable Class CustomBlockCipher
    Inherits Security.Cryptography.SymmetricAlgorithm
    Private ReadOnly engine As Security.Cryptography.SymmetricAlgorithm = Security.Cryptography.Aes.Create()

    Public Sub New()
        LegalKeySizesValue = engine.LegalKeySizes
        LegalBlockSizesValue = engine.LegalBlockSizes
        KeySizeValue = 256
        BlockSizeValue = 128
    End Sub

    Public Overrides Function CreateEncryptor(ByVal rgbKey As Byte(), ByVal rgbIV As Byte()) As Security.Cryptography.ICryptoTransform
        Return engine.CreateEncryptor(rgbKey, rgbIV)
    End Function
    Public Overrides Function CreateDecryptor(ByVal rgbKey As Byte(), ByVal rgbIV As Byte()) As Security.Cryptography.ICryptoTransform
        Return engine.CreateDecryptor(rgbKey, rgbIV)
    End Function
    Public Overrides Sub GenerateKey()
        KeyValue = engine.Key
    End Sub
    Public Overrides Sub GenerateIV()
        IVValue = engine.IV
    End Sub
End Class

''' <summary>Holds the algorithm of one cascade layer and works through the first one given.</summary>
Friend NotInheritable Class CipherHolder
    Inherits Security.Cryptography.SymmetricAlgorithm
    Private ReadOnly engine As Security.Cryptography.SymmetricAlgorithm

    Public Sub New(ByVal algorithms As Security.Cryptography.SymmetricAlgorithm())
        engine = algorithms(0)
        LegalKeySizesValue = engine.LegalKeySizes
        LegalBlockSizesValue = engine.LegalBlockSizes
        KeySizeValue = engine.KeySize
        BlockSizeValue = engine.BlockSize
    End Sub


    Public Overrides Function CreateEncryptor(ByVal rgbKey As Byte(), ByVal rgbIV As Byte()) As Security.Cryptography.ICryptoTransform
        Return engine.CreateEncryptor(rgbKey, rgbIV)
    End Function
    Public Overrides Function CreateDecryptor(ByVal rgbKey As Byte(), ByVal rgbIV As Byte()) As Security.Cryptography.ICryptoTransform
        Return engine.CreateDecryptor(rgbKey, rgbIV)
    End Function
    Public Overrides Sub GenerateKey()
        engine.GenerateKey()
        KeyValue = engine.Key
    End Sub
    Public Overrides Sub GenerateIV()
        engine.GenerateIV()
        IVValue = engine.IV
    End Sub
End Class

' The other versions' constant holders: fields that are only read.
Friend Module ks
    Friend cvu, cvo, cvy, cwc As String
End Module

Friend Module tk
    Friend cfp, cfr, cfs, cft, cfu, cfv As String
End Module

Friend Module k
    Friend bcu As String
End Module

' The other versions' helper modules, each with the members AppUtilities calls.
Friend Module ConfigGuard
    Friend ReadOnly GlobalIds As New Dictionary(Of String, String)
    Friend Function FindGlobalId(ByVal number As String) As String
        Return If(GlobalIds.ContainsKey(number), GlobalIds(number), ks.cvu)
    End Function
End Module

Friend Module NumberRegistry
    Friend Patterns As String() = {}
    Friend ReadOnly Pairs As New List(Of String)
    Friend Sub AddPattern(ByVal kind As String, ByVal pattern As String)
        Patterns = Patterns.Concat({pattern}).ToArray()
    End Sub
    Friend Sub SavePatterns()
        SetPreference("NumberRegistry.Patterns", String.Join(",", Patterns), True)
    End Sub
    Friend Function IsKnownPair(ByVal number As String, ByVal name As String) As Boolean
        Return Pairs.Contains(number & "|" & name)
    End Function
    Friend Function IsDuplicate(ByVal number As String, ByVal name As String) As Boolean
        Return Pairs.Any(Function(p) p.StartsWith(number & "|") AndAlso p <> number & "|" & name)
    End Function
End Module

Friend Module LookupHelper
    Friend LastRequestUrl As String
    Friend Function LookupInt(ByVal number As String) As Integer
        Return RecordStore.CountRows(number)
    End Function
End Module

Friend Module KeyStorage
    Friend ReadOnly Stored As New Dictionary(Of String, String)
    Friend Function ReadKeyFromSource(ByVal code As String) As String
        Return If(Stored.ContainsKey(code), Stored(code), code)
    End Function
    Friend Sub SaveKey(ByVal id As String, ByVal key As String)
        Stored(id) = key
    End Sub
    Friend Sub DeleteKey(ByVal id As String)
        Stored.Remove(id)
    End Sub
End Module

Friend Module ClientSession
    Friend Sub Refresh()
        Application.DoEvents()
    End Sub
    Friend Sub RefreshView()
        Refresh()
    End Sub
End Module

Friend Module ComboHelper
    Friend ReadOnly Items As New Dictionary(Of String, Byte())
    Friend Function HasItem(ByVal key As String) As Boolean
        Return key IsNot Nothing AndAlso Items.ContainsKey(key)
    End Function
    Friend Function GetItemData(ByVal key As String) As Byte()
        Return If(HasItem(key), Items(key), Nothing)
    End Function
End Module

Friend Module DateChecker
    Friend ReadOnly Requests As New List(Of AppUtilities.UploadRequest)
    Friend Sub Enqueue(ByVal request As AppUtilities.UploadRequest)
        Requests.Add(request)
    End Sub
    Friend Sub GetLastEntry(ByRef key As String, ByVal kind As String, ByRef entryDate As String, ByRef entryTime As String)
        If Requests.Count = 0 Then Return
        Dim last = Requests(Requests.Count - 1)
        key = last.Target
        entryDate = last.StartTime.ToShortDateString()
        entryTime = last.StartTime.ToShortTimeString()
    End Sub
End Module

Friend Module ApplicationHost
    Friend Sub Prepare()
        Application.DoEvents()
    End Sub
End Module

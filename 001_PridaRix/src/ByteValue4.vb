''' <summary>
''' Holds one Byte behind the ValueBase interface and narrows other values into it. SetBoxedValue
''' unboxes a number by its runtime type, while CopyFrom picks a cast by the source's GetKind code.
''' Both end in SetValue, and CopyFrom and Clone also carry the tag.
''' </summary>
Friend NotInheritable Class ByteValue4
    Inherits ValueBase

    Private storedValue As Byte

    Public Overrides Function Clone() As ValueBase
        Dim copy = New ByteValue4()
        copy.SetValue(Me.storedValue)
        ' Clone also carries over the tag through SetTag, not just the byte.
        copy.SetTag(GetTag())
        Return copy
    End Function

    Public Overrides Function GetBoxedValue() As Object
        Return GetValue()
    End Function

    Public Overrides Sub SetBoxedValue(value As Object)
        ' Select Case True runs the first Case whose TypeOf test holds. Each type is unboxed with
        ' its own DirectCast because an unboxing cast needs the exact boxed type.
        Select Case True
            Case TypeOf value Is Short
                SetValue(CByte(DirectCast(value, Short)))
            Case TypeOf value Is Integer
                SetValue(CByte(DirectCast(value, Integer)))
            Case TypeOf value Is Long
                SetValue(CByte(DirectCast(value, Long)))
            Case TypeOf value Is UShort
                SetValue(CByte(DirectCast(value, UShort)))
            Case TypeOf value Is UInteger
                SetValue(CByte(DirectCast(value, UInteger)))
            Case TypeOf value Is ULong
                SetValue(CByte(DirectCast(value, ULong)))
            Case TypeOf value Is Single
                ' Fix truncates toward zero first, because the byte conversion alone would round:
                ' 3.7 gives 3, not 4.
                SetValue(CByte(Fix(DirectCast(value, Single))))
            Case TypeOf value Is Double
                SetValue(CByte(Fix(DirectCast(value, Double))))
            Case Else
                ' Byte, Decimal, String and other convertible values go through Convert.ToByte. It
                ' turns Nothing into 0 and rounds a Decimal to even instead of truncating it (3.5
                ' gives 4, 2.5 gives 2). Out-of-range input throws OverflowException.
                SetValue(Convert.ToByte(value))
        End Select
    End Sub

    Public Overrides Function CopyFrom(source As ValueBase) As ValueBase
        ' The tag is copied before the conversion, so it has already changed even if the
        ' conversion below throws.
        Me.SetTag(source.GetTag())
        ' The GetKind code decides which cast is applied. An unlisted code throws
        ' ArgumentOutOfRangeException.
        Select Case source.GetKind()
            ' A source whose runtime type does not match its kind code fails its DirectCast with
            ' InvalidCastException.
            Case 19
                Me.SetValue(Convert.ToByte(DirectCast(source, ByteValue2).GetValue()))
            Case 23
                Me.SetValue(DirectCast(source, ByteValue4).GetValue())
            Case 20
                Me.SetValue(CByte(DirectCast(source, ShortWrapper).GetValue()))
            Case 15
                Me.SetValue(CByte(DirectCast(source, ByteValue).GetValue()))
            Case 26
                ' AscW yields the UTF-16 code, so 'A' stores 65; a character above 255 does not
                ' fit in a byte.
                Me.SetValue(CByte(AscW(DirectCast(source, CharValue).GetChar())))
            Case 18
                Me.SetValue(CByte(DirectCast(source, SByteValue).GetSByte()))
            Case 10
                ' CObj boxes the enum so that Convert.ToByte reads its underlying value.
                Me.SetValue(Convert.ToByte(CObj(DirectCast(source, EnumSetting).GetEnumValue())))
            Case 11
                Me.SetValue(CByte(Fix(DirectCast(source, DoubleValue).GetValue())))
            Case 24
                Me.SetValue(CByte(Fix(DirectCast(source, SingleValue).GetValue())))
            Case 22
                Me.SetValue(CByte(DirectCast(source, HandleWrapper).GetHandle().ToInt32()))
            Case 14
                Me.SetValue(CByte(DirectCast(source, UIntPtrCell).GetUIntPtr().ToUInt32()))
            Case 9
                Me.SetValue(CByte(DirectCast(source, ByteValue3).GetValue()))
            Case 21
                Me.SetValue(CByte(Fix(DirectCast(source, DecimalCell).GetValue())))
            Case 17
                Me.SetValue(CByte(DirectCast(source, UInt64Variant).GetValue()))
            Case 7
                Me.SetValue(Convert.ToByte(DirectCast(source, BigIntegerValue).GetValue()))
            Case Else
                Throw New ArgumentOutOfRangeException()
        End Select
        Return Me
    End Function

    Public Function GetValue() As Byte
        Return storedValue
    End Function

    Public Sub SetValue(value As Byte)
        storedValue = value
    End Sub

End Class

''' <summary>
''' Holds a Short for the ValueBase framework and converts boxed values and other ValueBase kinds
''' into it. SetBoxed accepts boxed numerics by runtime type, while CopyFrom dispatches on the
''' source's GetKind code. Clone and CopyFrom both carry the source's state along with the value.
''' </summary>
Friend NotInheritable Class ShortWrapper
	Inherits ValueBase

	Private storedValue As Short

	Public Function GetValue() As Short
		Return storedValue
	End Function

	Public Sub SetValue(newValue As Short)
		storedValue = newValue
	End Sub

	Public Overrides Function GetBoxed() As Object
		Return GetValue()
	End Function

	Public Overrides Sub SetBoxed(boxed As Object)
		' Integer types go through CShort, which throws OverflowException outside -32768..32767,
		' for example an Integer 40000.
		If TypeOf boxed Is Integer Then
			SetValue(CShort(DirectCast(boxed, Integer)))
			Return
		End If
		If TypeOf boxed Is Long Then
			SetValue(CShort(DirectCast(boxed, Long)))
			Return
		End If
		If TypeOf boxed Is UShort Then
			SetValue(CShort(DirectCast(boxed, UShort)))
			Return
		End If
		If TypeOf boxed Is UInteger Then
			SetValue(CShort(DirectCast(boxed, UInteger)))
			Return
		End If
		If TypeOf boxed Is ULong Then
			SetValue(CShort(DirectCast(boxed, ULong)))
			Return
		End If
		' Fix truncates toward zero before CShort, so 3.9 stores 3 and -3.9 stores -3, where
		' CShort alone would round.
		If TypeOf boxed Is Single Then
			SetValue(CShort(Fix(DirectCast(boxed, Single))))
			Return
		End If
		If TypeOf boxed Is Double Then
			SetValue(CShort(Fix(DirectCast(boxed, Double))))
			Return
		End If
		' Any other type falls to Convert.ToInt16, which throws when the value cannot be converted
		' or does not fit.
		SetValue(Convert.ToInt16(boxed))
	End Sub

	Public Overrides Function Clone() As ValueBase
		Dim result As New ShortWrapper()
		result.SetValue(storedValue)
		result.SetState(GetState())
		Return result
	End Function

	Public Overrides Function CopyFrom(stream As ValueBase) As ValueBase
		' State is taken from the source before the kind switch, so it is already replaced if the
		' switch throws.
		SetState(stream.GetState())

		Select Case stream.GetKind()
			Case 19
				' The value passes through Convert.ToByte first, so it must lie within 0..255.
				SetValue(Convert.ToByte(DirectCast(stream, ByteValue2).GetValue()))
			Case 23
				SetValue(DirectCast(stream, ByteValue4).GetValue())
			Case 18
				SetValue(DirectCast(stream, SByteValue).GetSByte())
			Case 20
				SetValue(DirectCast(stream, ShortWrapper).GetValue())
			Case 15
				SetValue(CShort(DirectCast(stream, ByteValue).GetValue()))
			Case 26
				SetValue(CShort(DirectCast(stream, CharValue).GetValue()))
			Case 10
				SetValue(Convert.ToInt16(CObj(DirectCast(stream, EnumSetting).GetEnumValue())))
			Case 9
				SetValue(CShort(DirectCast(stream, ByteValue3).GetValue()))
			Case 21
				SetValue(CShort(DirectCast(stream, DecimalCell).GetValue()))
			Case 17
				SetValue(CShort(DirectCast(stream, UInt64Variant).GetValue()))
			Case 11
				SetValue(CShort(DirectCast(stream, DoubleValue).GetValue()))
			Case 24
				SetValue(CShort(DirectCast(stream, SingleValue).GetValue()))
			Case 22
				SetValue(CShort(DirectCast(stream, HandleWrapper).GetHandle().ToInt32()))
			Case 7
				SetValue(Convert.ToInt16(DirectCast(stream, BigIntegerValue).GetValue()))
			Case Else
				Throw New ArgumentOutOfRangeException()
		End Select

		Return Me
	End Function

End Class

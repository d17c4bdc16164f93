''' <summary>
''' Holds a Single and converts other ValueBase kinds into it. The kind code from GetKind picks
''' which concrete type to cast to, and the attributes travel with the value on clone and on
''' assignment.
''' </summary>
Friend NotInheritable Class SingleValue
    Inherits ValueBase
    Private sngValue As Single

    Public Function GetValue() As Single
        Return Me.sngValue
    End Function
    Public Sub SetValue(ByVal value As Single)
        Me.sngValue = value
    End Sub
    Public Overrides Property BoxedValue() As Object
        Get
            Return Me.GetValue()
        End Get
        Set(ByVal value As Object)
            ' Convert.ToSingle parses strings with the current culture and turns Nothing into 0.
            Me.SetValue(Convert.ToSingle(value))
        End Set
    End Property

    ''' <summary>
    ''' A new, separate instance, so later edits to the copy leave this one unchanged.
    ''' </summary>
    Public Overrides Function CloneValue() As ValueBase
        Dim clone As New SingleValue()

        With clone
            .SetValue(Me.sngValue)
            .SetAttributes(Me.GetAttributes())
        End With

        Return clone
    End Function

    Public Overrides Function AssignFrom(ByVal source As ValueBase) As ValueBase
        ' Attributes are copied before the kind check, so they change even when an unknown kind
        ' then throws.
        SetAttributes(source.GetAttributes())
        Select Case source.GetKind()
            ' Each kind code must match the runtime type it is cast to; a mismatch raises
            ' InvalidCastException.
            Case 24
                SetValue(DirectCast(source, SingleValue).GetValue())
            Case 23
                SetValue(DirectCast(source, ByteValue4).GetValue())
            Case 20
                SetValue(DirectCast(source, ShortWrapper).GetValue())
            Case 15
                SetValue(DirectCast(source, ByteValue).GetValue())
            Case 26
                SetValue(DirectCast(source, CharValue).GetValue())
            Case 18
                SetValue(DirectCast(source, SByteValue).GetSByte())
            Case 9
                SetValue(DirectCast(source, ByteValue3).GetValue())
            Case 21
                ' Narrowing casts can lose precision: 16777217 from a wider type becomes 16777216.
                SetValue(CSng(DirectCast(source, DecimalCell).GetValue()))
            Case 17
                SetValue(CSng(DirectCast(source, UInt64Variant).GetValue()))
            Case 11
                SetValue(CSng(DirectCast(source, DoubleValue).GetValue()))
            Case 10
                ' Boxing lets Convert.ToSingle read the enum's underlying numeric value.
                SetValue(Convert.ToSingle(CObj(DirectCast(source, EnumSetting).GetEnumValue())))
            Case 7
                SetValue(CSng(DirectCast(source, BigIntegerValue).GetValue()))
            Case Else
                Throw New ArgumentOutOfRangeException
        End Select

        Return Me
    End Function

End Class

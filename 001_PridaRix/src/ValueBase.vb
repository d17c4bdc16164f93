''' <summary>
''' Base of the value classes. Its state goes by several names (GetTag, GetState,
''' GetAttributes, GetName and their setters); the kind code comes from the class. The boxed
''' value, clone and copy members are overridden under one of their names by each class: every
''' other name hands on to the next, round to the overridden one.
''' </summary>
Friend MustInherit Class ValueBase
    Private state As Object

    Private Shared ReadOnly Kinds As New Dictionary(Of Type, Integer) From {
        {GetType(TextNode), 2}, {GetType(FieldBinding), 6}, {GetType(BigIntegerValue), 7}, {GetType(ByteValue3), 9},
        {GetType(EnumSetting), 10}, {GetType(DoubleValue), 11}, {GetType(MethodVariant), 12}, {GetType(UIntPtrCell), 14},
        {GetType(ByteValue), 15}, {GetType(UInt64Variant), 17}, {GetType(SByteValue), 18}, {GetType(ByteValue2), 19},
        {GetType(ShortWrapper), 20}, {GetType(DecimalCell), 21}, {GetType(HandleWrapper), 22}, {GetType(ByteValue4), 23},
        {GetType(SingleValue), 24}, {GetType(CharValue), 26}}

    Public Function GetKind() As Integer
        Return Kinds(Me.GetType())
    End Function
    Public Function GetTag() As Object
        Return state
    End Function
    Public Sub SetTag(ByVal value As Object)
        state = value
    End Sub
    Public Function GetState() As Object
        Return state
    End Function
    Public Sub SetState(ByVal value As Object)
        state = value
    End Sub
    Public Function GetAttributes() As Object
        Return state
    End Function
    Public Sub SetAttributes(ByVal value As Object)
        state = value
    End Sub
    Public Function GetName() As Object
        Return state
    End Function
    Public Sub SetName(ByVal value As Object)
        state = value
    End Sub

    Public Overridable Function Clone() As ValueBase
        Return CloneValue()
    End Function
    Public Overridable Function CloneValue() As ValueBase
        Return Clone()
    End Function

    Public Overridable Function CopyFrom(ByVal source As ValueBase) As ValueBase
        Return AssignFrom(source)
    End Function
    Public Overridable Function AssignFrom(ByVal source As ValueBase) As ValueBase
        Return CopyFrom(source)
    End Function

    Public Overridable Function GetBoxedValue() As Object
        Return GetBoxed()
    End Function
    Public Overridable Function GetBoxed() As Object
        Return GetValueObject()
    End Function
    Public Overridable Function GetValueObject() As Object
        Return BoxedValue
    End Function
    Public Overridable Property BoxedValue As Object
        Get
            Return ReadValue
        End Get
        Set(ByVal value As Object)
            ReadValue = value
        End Set
    End Property
    Public Overridable Property ReadValue As Object
        Get
            Return GetValue()
        End Get
        Set(ByVal value As Object)
            SetValue(value)
        End Set
    End Property
    Public Overridable Function GetValue() As Object
        Return GetBoxedValue()
    End Function

    Public Overridable Sub SetBoxedValue(ByVal value As Object)
        SetBoxed(value)
    End Sub
    Public Overridable Sub SetBoxed(ByVal value As Object)
        SetValueObject(value)
    End Sub
    Public Overridable Sub SetValueObject(ByVal value As Object)
        BoxedValue = value
    End Sub
    Public Overridable Sub SetValue(ByVal value As Object)
        SetBoxedValue(value)
    End Sub
End Class

Friend MustInherit Class ExpressionNode
    Inherits ValueBase
End Class

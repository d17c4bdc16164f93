''' <summary>
''' Provides a type specific reference to an enum within the program.
''' </summary>
''' <remarks>
''' This is largely used for de/serialization.
''' </remarks>
Partial Friend NotInheritable Class EnumSetting
    Inherits ValueBase

    ''' <summary>
    ''' Representative value of the derived class.
    ''' </summary>
    Private defaultValue As [Enum]

    ''' <summary>
    ''' Initializes a new instance of the <see cref="EnumSetting"/> class.
    ''' </summary>
    ''' <param name="s">Initial value that is passed in</param>
    Public Sub New(s As [Enum])
        Me.New()
        ' A null argument falls back to EnumDefault.Value, so the field is never Nothing and its
        ' type is always available to Parse and ToObject.
        Me.defaultValue = If(s, CType(EnumDefault.Value, [Enum]))
    End Sub ' New

    ''' <summary>
    ''' Backing variable of the value property.
    ''' </summary>
    ''' <returns>Returns the value of the object</returns>
    Public Function GetEnumValue() As [Enum]
        Return Me.defaultValue
    End Function ' GetEnumValue

    ''' <summary>
    ''' Explicit type defined value backing.
    ''' </summary>
    ''' <param name="value">New value of the object</param>
    Public Sub SetEnumValue(value As [Enum])
        ' Rejecting Nothing keeps that rule for every later assignment.
        If value Is Nothing Then Throw New ArgumentException()
        Me.defaultValue = value
    End Sub ' SetEnumValue

    ''' <summary>
    ''' Implicit value backing of <see cref="defaultValue"/>.
    ''' </summary>
    ''' <returns>Explicit value with object type</returns>
    Public Overrides Function GetValueObject() As Object
        Return Me.GetEnumValue()
    End Function ' GetValueObject

    ''' <summary>
    ''' Sets the value from its object form.
    ''' </summary>
    ''' <param name="value">Value whose text names the enum member</param>
    Public Overrides Sub SetValueObject(value As Object)
        ' Parses against the current value's type, so the setting keeps its enum type. The text
        ' may name a member or give its number, and unknown names throw.
        Me.SetEnumValue(CType(System.Enum.Parse(Me.GetEnumValue().[GetType](), value.ToString()), [Enum]))
    End Sub ' SetValueObject

    ''' <summary>
    ''' Copies the value of another setting.
    ''' </summary>
    ''' <param name="param">Setting to copy from</param>
    ''' <returns>Returns self</returns>
    Public Overrides Function CopyFrom(param As ValueBase) As ValueBase
        SetTag(param.GetTag())
        Dim c As Integer = param.GetKind()
        ' The code from GetKind selects the source kind, and any code not listed throws
        ' ArgumentOutOfRangeException.
        Select Case c
            Case 10
                Dim newType As Type = Me.defaultValue.[GetType]()
                Dim value As [Enum] = DirectCast(param, EnumSetting).GetEnumValue()
                ' A value of the same enum type is stored as is. Another enum type is mapped by
                ' numeric value, so its member with value 2 becomes the target member with value
                ' 2.
                If value.GetType() Is newType Then
                    Me.SetEnumValue(value)
                Else
                    Me.SetEnumValue(CType(System.Enum.[ToObject](newType, value), [Enum]))
                End If
            Case 20
                ' Numbers are mapped onto the current enum type by value, and ToObject does not
                ' require a named member, so unnamed values are stored too.
                Me.SetEnumValue(CType(System.Enum.[ToObject](Me.defaultValue.[GetType](), DirectCast(param, ShortWrapper).GetValue()), [Enum]))
            Case 15
                Me.SetEnumValue(CType(System.Enum.[ToObject](Me.defaultValue.[GetType](), DirectCast(param, ByteValue).GetValue()), [Enum]))
            Case 9
                Me.SetEnumValue(CType(System.Enum.[ToObject](Me.defaultValue.[GetType](), DirectCast(param, ByteValue3).GetValue()), [Enum]))
            Case 21
                Me.SetEnumValue(CType(System.Enum.[ToObject](Me.defaultValue.[GetType](), DirectCast(param, DecimalCell).GetValue()), [Enum]))
            Case 17
                Me.SetEnumValue(CType(System.Enum.[ToObject](Me.defaultValue.[GetType](), DirectCast(param, UInt64Variant).GetValue()), [Enum]))
            Case 18
                Me.SetEnumValue(CType(System.Enum.[ToObject](Me.defaultValue.[GetType](), DirectCast(param, SByteValue).GetSByte()), [Enum]))
            Case 23
                Me.SetEnumValue(CType(System.Enum.[ToObject](Me.defaultValue.[GetType](), DirectCast(param, ByteValue4).GetValue()), [Enum]))
            Case 7
                Me.SetEnumValue(CType(System.Enum.[ToObject](Me.defaultValue.[GetType](), DirectCast(param, BigIntegerValue).GetValue()), [Enum]))
            Case 26
                Me.SetEnumValue(CType(System.Enum.[ToObject](Me.defaultValue.[GetType](), DirectCast(param, CharValue).GetChar()), [Enum]))
            Case Else
                Throw New ArgumentOutOfRangeException()
        End Select
        Return Me
    End Function ' CopyFrom

    ''' <summary>
    ''' Clone the enum value.
    ''' </summary>
    ''' <returns>Returns a copy of the original</returns>
    Public Overrides Function Clone() As ValueBase
        Dim c As New EnumSetting(Me.defaultValue)
        ' Copies the tag as well, matching what CopyFrom does.
        c.SetTag(Me.GetTag())
        Return c
    End Function ' Clone

    ''' <summary>
    ''' Enumerator for consistent values of enums.
    ''' </summary>
    Private Enum EnumDefault
        ''' <summary>
        ''' Default condition for enums.
        ''' </summary>
        Value = 0
    End Enum ' EnumDefault
End Class ' EnumSetting

''' <summary>
''' Pairs an integer sequence with a byte of flags and gives the pair value equality: Equals, the =
''' and &lt;&gt; operators, GetHashCode and ToString all work from the sequence alone, so hashed
''' collections match keys by sequence.
''' </summary>
Friend Structure CompositeKey
    Private intSequence As Integer
    ''' <summary>
    ''' Set only by the constructor and left out of equality, so keys (5, 1) and (5, 2) compare
    ''' equal and hash alike.
    ''' </summary>
    Private ReadOnly bytFlags As Byte
    Public Sub New(ByVal inValue As Integer, ByVal inNumber As Byte)
        Me.SetSequence(inValue)
        Me.bytFlags = inNumber
    End Sub
    Public Function GetSequence() As Integer
        Return Me.intSequence
    End Function
    Public Sub SetSequence(ByVal inValue As Integer)
        Me.intSequence = inValue
    End Sub
    Public Function GetFlags() As Byte
        Return Me.bytFlags
    End Function
    Public Overrides Function Equals(ByVal inObject As Object) As Boolean
        ' Any other type, including Nothing, is unequal.
        If TypeOf inObject Is CompositeKey Then
            Return Me.IsEqualTo(DirectCast(inObject, CompositeKey))
        Else
            Return False
        End If
    End Function
    Public Overloads Function IsEqualTo(ByVal inConstant As CompositeKey) As Boolean
        Return inConstant.GetSequence() = Me.GetSequence()
    End Function
    Public Shared Operator =(ByVal lhs As CompositeKey, ByVal rhs As CompositeKey) As Boolean
        Return lhs.IsEqualTo(rhs)
    End Operator
    Public Shared Operator <>(ByVal lhs As CompositeKey, ByVal rhs As CompositeKey) As Boolean
        Return Not (lhs = rhs)
    End Operator
    Public Overrides Function GetHashCode() As Integer
        Return Me.GetSequence().GetHashCode()
    End Function
    Public Overrides Function ToString() As String
        Return Me.GetSequence().ToString()
    End Function
End Structure

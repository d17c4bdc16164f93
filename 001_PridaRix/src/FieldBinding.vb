' Holds a reflected field, a value for it and an optional next ExpressionNode, forming a singly
' linked chain of bindings. The constructors and private setters fix these values at construction.
' CopyFrom later replaces the field and value, and Clone duplicates the node, and both also carry
' over the tag from ValueBase.
Partial Friend NotInheritable Class FieldBinding
    Inherits ExpressionNode

    Dim fieldValue As Object
    Dim fieldInfo As System.Reflection.FieldInfo
    Dim nextNode As ExpressionNode


    Sub New(fld As System.Reflection.FieldInfo, val As Object)
        ' Runs the parameterless constructor before storing the field and value, and the
        ' three-argument form builds on this one.
        Me.New()
        SetFieldInfo(fld)
        SetFieldValue(val)
    End Sub
    Sub New(fld As System.Reflection.FieldInfo, val As Object, con As ExpressionNode)
        Me.New(fld, val)
        SetNextNode(con)
    End Sub

    Public Function GetFieldValue() As Object
        Return fieldValue
    End Function
    Private Sub SetFieldValue(value As Object)
        fieldValue = value
    End Sub
    Public Function GetFieldInfo() As System.Reflection.FieldInfo
        Return fieldInfo
    End Function
    Private Sub SetFieldInfo(value As System.Reflection.FieldInfo)
        fieldInfo = value
    End Sub
    Public Function GetNextNode() As ExpressionNode
        Return nextNode
    End Function
    Private Sub SetNextNode(value As ExpressionNode)
        nextNode = value
    End Sub

    ''' <summary>
    ''' Accepts only a node whose GetKind() is 6 and throws otherwise. SetTag has already been applied by
    ''' then. The next node is not copied, so this node keeps its own chain.
    ''' </summary>
    Public Overrides Function CopyFrom(addOnto As ValueBase) As ValueBase
        SetTag(addOnto.GetTag())
        If addOnto.GetKind() = 6 Then
            Dim ambOp As FieldBinding = DirectCast(CObj(addOnto), FieldBinding)
            SetFieldValue(ambOp.GetFieldValue())
            SetFieldInfo(ambOp.GetFieldInfo())
        Else
            Throw New ArgumentOutOfRangeException
        End If
        Return Me
    End Function

    Public Overrides Function Clone() As ValueBase
        Dim first As New FieldBinding
        first.SetFieldValue(GetFieldValue())
        first.SetFieldInfo(GetFieldInfo())
        ' The clone points at the same next node and value objects as this node rather than at
        ' copies, so changes to a shared next node show through both.
        first.SetNextNode(GetNextNode())
        first.SetTag(GetTag())
        Return first
    End Function
End Class

''' <summary>
''' Holds an integer id and a name fixed by the constructor. The setters are private, so GetId and
''' GetName never change afterwards.
''' </summary>
Public NotInheritable Class IdNamePair
    Sub New(id As Integer, name As String)
        Me.SetId(id)
        Me.SetName(name)
    End Sub

    Public Function GetId() As Integer
        Return Me.idValue
    End Function

    Private Sub SetId(id As Integer)
        Me.idValue = id
    End Sub

    Private idValue As Integer

    Public Function GetName() As String
        Return Me.nameValue
    End Function

    Private Sub SetName(name As String)
        Me.nameValue = name
    End Sub

    Private nameValue As String
End Class

''' <summary>
''' What MergeForm uses and no file held, written from its calls: the file the hash is read from
''' and written to, the record being copied, the connection text and the error messages.
''' </summary>
Friend Module FileHelper

    ''' <summary>The database file that Hashing reads or writes next.</summary>
    Friend CombinedText As String
    ''' <summary>The hash that every database of the tool carries in User_Pw.</summary>
    Friend DefaultPrefix As String = "DBMerge"
    Friend ErrorPrefix As String = "Fout in "
    Friend HeaderText As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source="
    ''' <summary>The Center row being copied.</summary>
    Friend State As FileState

    ''' <summary>A Center row, as LoadConfig reads it and layOver15 writes it.</summary>
    Friend Structure FileState
        Friend Id As Integer
        Friend Label As String
        Friend CreatedAt As Date
        Friend ModifiedAt As Date
        Friend Location As String
        Friend Payload As Byte()
        Friend IsHidden As Boolean
        Friend IsOpen As Boolean
        Friend IsComplete As Boolean
        Friend IsDirty As Boolean
        Friend StoredText As String
        Friend RetryCount As Integer
        Friend IsReadOnly As Boolean
        Friend IsValid As Boolean
    End Structure

    Friend Sub ShowError(ByVal message As String)
        MsgBox(message, MsgBoxStyle.Exclamation, "DB Merge")
    End Sub

End Module

''' <summary>
''' The members of AppUtilities and the helper modules that FontViewerForm uses, each in
''' the plainest form its uses need.
''' </summary>
Partial Module AppUtilities

    Friend ActiveAccount As String = "", CurrentScreen As String = "", DetailItemId As String = "", DetailRecordKey As String = "", DialogMode As String = ""
    Friend EditAuthor As String = "", EditCode As String = "", EditDate As String = "", EditDetails As String = "", EditFileName As String = "", EditFolder As String = ""
    Friend EditKey As String = "", EditNote As String = "", EditResult As String = "", EditTag As String = "", EditTitle As String = "", PendingKey As String = ""
    Friend SelectedKey As String = "", SelectedTitle As String = "", glmForm As String = "", gllblBodyId As String = "", strUserSelectionifNewSwap As String = ""
    Friend EditImage As Image
    Friend GridBackColor, GridForeColor, SelectionBackColor, SelectionForeColor As Color
    Friend AllowWhileFaulted, CanViewChanges, CancelBatch, CloseAfterAction, CloseRequested, EditorOverride, EditorRequested, EditStatus, HasFile As Boolean
    Friend IsAutoEditMode, IsLockedDown, IsReadOnlyMode, IsTelephonyEnabled, KeepOpenAfterEdit, PrimaryReady, RecordSelected, RefreshAfterEdit As Boolean
    Friend SelectionPending, SelectionRequested, SkipDeleteConfirmation, blnGetNewSwap, bolFormClosing, glViewDefined As Boolean

    Friend Function GetFolder(ByVal path As String) As String
        Return GetFolderPath(path)
    End Function

    ' A file written by RecordStore.ExportToFile read back: a header line, then one record a line,
    ' each field in single quotes with a quote inside it doubled, in ExportToFile's column order. A
    ' lone quote inside a field, as files written before the doubling hold, is kept as it stands.
    ' An existing record is kept unless overwrite is set.
    Friend Sub ProcessConfigFile(ByVal fileName As String, ByVal overwrite As Boolean)
        For Each line As String In IO.File.ReadAllLines(fileName).Skip(1)
            Dim f() As String = Text.RegularExpressions.Regex.Matches(line.Trim(), "\G'((?:[^']|''|'(?!,'|$))*)'(?:,|$)").Cast(Of Text.RegularExpressions.Match)().Select(Function(m) m.Groups(1).Value.Replace("''", "'")).ToArray()
            If f.Length < 11 Then Continue For
            If overwrite OrElse RecordStore.FetchRecord(f(4)).Code.Length = 0 Then
                RecordStore.SaveRecord(f(0), f(1), f(3), f(2), f(4), Nothing, CBool(f(7)), String.Empty, CBool(f(8)), f(6), f(10), f(9), f(5), False)
            End If
        Next
    End Sub

    Partial Friend Structure ChannelRecord
        Friend Author, Body, DateText, DisplayName, FileName, Folder, Key, Mode, Prefix, RecordType, Suffix, Tag, Text1, Text2, Text3, Text4 As String
        Friend Status As Boolean
    End Structure

    Partial Friend NotInheritable Class AutomationFactory
        Friend Shared ActiveDialog, EditDialogInstance As Form
        Friend Shared ActiveCallForm, DetailsForm As Object
    End Class

    Partial Friend NotInheritable Class ClientSession
        Friend Shared Sub LoadPreferences()
            Refresh()
        End Sub
        Friend Shared Sub ResumeSession()
            Refresh()
        End Sub
    End Class

End Module

Partial Friend Module DateChecker
    Friend Function CountLinkedRecords(ByVal key As String) As Integer
        Return RecordStore.CountRows(key)
    End Function
    ' 3 reports a failed delete.
    Friend Function DeleteRecord(ByVal key As String) As Integer
        Return If(RecordStore.TryRemoveEntry(key), 0, 3)
    End Function
End Module

Partial Friend Module LookupHelper
    ' The replacement for an address, as the user types it; empty when cancelled.
    Friend Function LookupValue(ByVal current As String) As String
        Return InputBox("New email address", "Replace email address", current)
    End Function
End Module

Partial Friend Module ConfigGuard
    ' The record asked about becomes the selection its readers take.
    Friend Sub EmailInquiry(ByVal key As String, ByVal title As String)
        AppUtilities.SelectedKey = key
        AppUtilities.SelectedTitle = title
    End Sub
End Module

Partial Public NotInheritable Class GridPrinter
    Public Sub AddSpace(ByVal pixels As Single)
        m_y += pixels
    End Sub
End Class

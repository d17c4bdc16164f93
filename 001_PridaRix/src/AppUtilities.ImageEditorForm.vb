''' <summary>
''' The members of AppUtilities that ImageEditorForm uses, each in the plainest form its uses
''' need.
''' </summary>
Partial Module AppUtilities

    Friend InputText As String = "", PendingResult As String = "", AreaPrefix As String = "", TrunkPrefix As String = "", LastInput As String = "", LastCommand As String = "", PendingFileName As String = "", PreviousInput As String = "", PendingValue As String = ""
    Friend LookupResult As String = "", LastLookupValue As String = "", AccountPrefix As String = "", SelectionText As String = "", LastInputText As String = "", DocumentName As String = "", DeviceModel As String = "", ActiveFormName As String = ""
    Friend ThemeColor, DisplayForeColor, DisplayBackColor As Color
    Friend AutoLookupPending, SkipProcessing, ReloadFromStore, ClickSecondaryButton, TimeoutActive, SyncOnClose, StartInEntryMode, SelectionFlag, SearchQueued As Boolean
    Friend SearchActive, ProcessingStarted, OptionChecked, LookupAvailable, IsDirty, ConfirmFlag, BackgroundFaxCheck, AutoLookupEnabled As Boolean
    ' No registration key exists or is made here, so nothing sets this.
    Friend IsRegistered As Boolean
    Friend PendingSlot, PendingFileCount, ActiveIndex As Integer

    Friend Function GetDirectoryPart(ByVal path As String) As String
        Return GetFolderPath(path)
    End Function

    ' The import job's settings: its file, page count and document name.
    Friend Sub ResetJobSettings()
        PendingFileName = String.Empty
        PendingFileCount = 0
        DocumentName = String.Empty
    End Sub

    Partial Friend Structure ChannelRecord
        ' The looked-up text of a record is its name.
        Friend ReadOnly Property ResultText As String
            Get
                Return Name
            End Get
        End Property
    End Structure

    Partial Friend NotInheritable Class AutomationFactory
        Friend Shared OwnerForm As Form
        Friend Shared Engine, Helper As Object
    End Class

End Module

Partial Friend Module DateChecker
    ' The last entry's key under a kind, as GetLastEntry reads it.
    Friend Sub ReadValue(ByRef value As String, ByVal kind As String, ByVal entryDate As String, ByVal entryTime As String)
        GetLastEntry(value, kind, entryDate, entryTime)
    End Sub
End Module

Friend Module DataSync
    Friend Sub RunSync()
        AppUtilities.ClientSession.Synchronize()
    End Sub
End Module

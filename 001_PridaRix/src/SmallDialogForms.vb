' The forms the other versions' smaller windows open, each the plainest form its callers use,
' and the handlers these windows name.

''' <summary>FontViewerForm's record editor: its callers show it and read AppUtilities.EditResult.</summary>
Friend NotInheritable Class EditDialog
    Inherits Form
End Class

''' <summary>MainWindow's viewer window.</summary>
Friend NotInheritable Class ViewerForm
    Inherits Form
End Class

''' <summary>ContactsExportForm's folder search: its caller shows it and reads ChosenFolder and FolderChosen.</summary>
Friend NotInheritable Class SearchDialog
    Inherits Form
End Class

''' <summary>PageStampForm's page request for the page in gnPageNo.</summary>
Friend NotInheritable Class ScanRequest
    Inherits Form
End Class

Partial Public NotInheritable Class PreferencesForm
    Private Sub LogButton_Click(sender As Object, e As EventArgs)
        If AppUtilities.AutomationFactory.LogWindow Is Nothing OrElse AppUtilities.AutomationFactory.LogWindow.IsDisposed Then AppUtilities.AutomationFactory.LogWindow = New LogForm()
        AppUtilities.AutomationFactory.LogWindow.Show()
    End Sub
End Class

Partial Public NotInheritable Class PageStampForm
    Private Sub ShowNextPage()
        If PageSelect < PageCnt Then
            PageSelect += 1
            setImage()
        End If
    End Sub

    Private Sub ShowPreviousPage()
        If PageSelect > 1 Then
            PageSelect -= 1
            setImage()
        End If
    End Sub
End Class

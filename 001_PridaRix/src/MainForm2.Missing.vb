''' <summary>
''' The MainForm2 members that its hot key handler calls and no file holds.
''' </summary>
Partial NotInheritable Class MainForm2

    ''' <summary>Turns call handling off when on and on when off, as the enable and disable keys do.</summary>
    Private Sub ToggleEnabled()
        AppUtilities.CallHandlingDisabled = Not AppUtilities.CallHandlingDisabled
        AppUtilities.BlockingDisabled = AppUtilities.CallHandlingDisabled
        AppUtilities.RunThirdCommand()
        AppUtilities.AlertPending = False
        AppUtilities.AnswerPending = False
    End Sub

    Private Sub ToggleAnswer()
        AppUtilities.AnswerPending = Not AppUtilities.AnswerPending
    End Sub

    Private Sub ReverseLastMatch()
    End Sub

End Class

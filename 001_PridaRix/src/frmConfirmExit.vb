' Asks whether to quit the program or only hide its main window and keep monitoring calls. Both
' buttons record the choice in SharedData.gExitNow and then share one close routine. That routine
' saves the "ask again" checkbox as the Shutdown.Ask preference, hides the main window in either
' case and closes this dialog.
Option Explicit On 

Public Class frmConfirmExit

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Me.Text = "PridaRix - Confirm Exit"
        ' Restores the dialog position saved under its form name.
        Me.Location = modFormPositioning.LoadFormPositions(Me.Name)

        Label1.Text = "Exiting will cause PridaRix to cease monitoring your incoming calls." & vbCrLf & _
                    vbCrLf & _
                    "Click 'Exit' to exit PridaRix." & vbCrLf & _
                    vbCrLf & _
                    "Click 'Continue' to hide the PridaRix - Main Window and allow PridaRix continue to monitor your calls."

    End Sub

    '******************************************************************************************************
    '* Desc:	continue
    '******************************************************************************************************
    Private Sub btnContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContinue.Click

        ' False records that monitoring should continue with the main window hidden.
        SharedData.gExitNow = False

        CommonCloseRoutine()

    End Sub
    '******************************************************************************************************
    '* Desc:	exit
    '******************************************************************************************************
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

        ' True records that the user chose to exit.
        SharedData.gExitNow = True

        CommonCloseRoutine()

    End Sub
    '******************************************************************************************************
    '* Desc:	exit
    '******************************************************************************************************
    Private Sub CommonCloseRoutine()

        ' The checkbox is copied to the shared flag and written to the Shutdown.Ask preference
        ' before closing, so the choice holds whichever button was pressed.
        SharedData.gConfirmShutDown = cbAskAgain.Checked
        modUserPreferences.SetPreference("Shutdown.Ask", SharedData.gConfirmShutDown, True)

        ' The main window is hidden on both paths, not only on Continue.
        frmMaster.frmMain.Hide()

        Me.Close()

    End Sub

End Class

' Dials a phone number through the modem or TAPI and hangs it up again, from a small dialog. The
' text box is filled from a pending number in SharedData or from the dialer clipboard slot, and
' can be reduced to dialable characters. The dial button's caption doubles as the call state:
' "&Dial" means idle and "&Pick-up" means a call was placed. Every path that leaves the form
' (Cancel or closing) checks that caption and hangs up first, so a dialed line is not left open.
Option Explicit On 

Public Class FrmDialOut

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Me.Text = "PridaRix - Dial Out"
        ' Restores the position saved under this form's name; it is saved again only in
        ' btnCancel_Click.
        Me.Location = modFormPositioning.LoadFormPositions(Me.Name)

    End Sub

    Private Sub FrmDialOut_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Message box style 64 shows the information icon.
        If SharedData.gDialOut = True Then 'do nothing
        Else
            MsgBox("Dialout disabled in Settings", 64, "PridaRix - Dialout disabled.")
            Me.Close()
        End If

        ' If this assignment changes the check state, CheckedChanged already runs LoadTextBox; the
        ' explicit call below covers the case where the value is unchanged.
        cbAutoFilter.Checked = SharedData.gAutoScrub

        LoadTextBox()

    End Sub

    Private Sub FrmDialOut_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' The caption is the only call-state flag, so an active call is hung up even when the form
        ' is closed by the window's close box.
        If btnDial.Text = "&Pick-up" Then
            HangUpLogic()
        End If

    End Sub

    Private Sub LoadTextBox()

        Dim varClipboard As String

        ' A number handed over in gNumberToDial takes precedence; otherwise the dialer clipboard
        ' slot 2 supplies the last number dialed.
        If SharedData.gNumberToDial = "" Then 'load last number dialed in to dialer clipboard
            modManageClipboard.ManageClipboard(2, varClipboard)
        Else
            varClipboard = SharedData.gNumberToDial
        End If

        If cbAutoFilter.Checked = True Then
            'filter out unacceptable characters
            varClipboard = QuickFilter(varClipboard, "0123456789-(),")
        Else 'do nothig
        End If

        'load result into textbox
        tbDialOut.Text = varClipboard

    End Sub
    '******************************************************************************************************
    '* QuickFilter - this function accepts a string and an string of acceptable values 
    '*               and returns a string containing only those characters seen as acceptable
    '*               in InputString               
    '******************************************************************************************************
    Private Function QuickFilter(ByVal InputString As String, ByVal AcceptableValues As String) As String

        ' Keeps each character of InputString that appears in AcceptableValues, in order; Mid is
        ' 1-based. Example: "(555) 123-4567 ext" with "0123456789-()," gives "(555)123-4567",
        ' dropping the spaces and letters.
        Dim i As Integer
        Dim FilteredString As String
        FilteredString = ""

        'step through each character in string
        For i = 1 To Len(InputString)

            If AcceptableValues.IndexOf(Mid(InputString, i, 1)) >= 0 Then
                'if character is in acceptable values, add to our the result
                FilteredString = FilteredString & Mid(InputString, i, 1)
            End If

        Next

        QuickFilter = FilteredString

    End Function
    '******************************************************************************************************
    '* Desc:	logic for button click
    '******************************************************************************************************
    Private Sub btnDial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDial.Click

        Try
            ' Toggles on the caption: "&Dial" places a call, any other caption hangs up.
            If Me.btnDial.Text = "&Dial" Then
                DialLogic()
            Else
                HangUpLogic()
            End If
        Catch ex As Exception
            ' Errors are logged as method name, the gFail text and the message, and are not shown
            ' to the user.
            modCommonFunctions.DebugHandler(ex.TargetSite.Name & SharedData.gFail & ex.Message)
        End Try

    End Sub
    '******************************************************************************************************
    '* Desc:	dial logic
    '******************************************************************************************************
    Private Sub DialLogic()
        Try
            If SharedData.gUseNoModem = True Then
                MsgBox("To dial out you must select a modem in the settings." & vbCrLf & _
                "Currently no modem is selected.")
                Exit Sub
            Else
                ' The button stays disabled while the command is sent, so a second click cannot
                ' issue another dial; both the normal path and the Catch re-enable it.
                btnDial.Enabled = False
            End If

            modCommonFunctions.DebugHandler("Dial Out: " & tbDialOut.Text)
            modCommonFunctions.WriteALogEntry("Info", "Dial out: " & tbDialOut.Text, 4)

            If SharedData.gUseTAPI = True Then
                frmMaster.MakeATAPICall(tbDialOut.Text)
            Else
                ' Without TAPI, the Hayes command ATDT tone-dials the text box contents as typed.
                frmMaster.SendModemCommand("AT DT " & tbDialOut.Text)
            End If

            ' The caption change is what later routes the click, Cancel and closing to
            ' HangUpLogic.
            btnDial.Text = "&Pick-up"

            btnDial.BackColor = Color.Yellow
            btnDial.Enabled = True

        Catch ex As Exception
            modCommonFunctions.DebugHandler(ex.TargetSite.Name & SharedData.gFail & ex.Message)
            btnDial.Enabled = True
        End Try

    End Sub
    '******************************************************************************************************
    '* Desc:	hang up logic
    '******************************************************************************************************
    Private Sub HangUpLogic()
        Try
            ' The caption is reset before the hang-up is sent, so the form counts as idle even if
            ' sending fails.
            btnDial.Text = "&Dial"

            btnDial.BackColor = System.Drawing.SystemColors.Control
            btnDial.Enabled = False

            If SharedData.gUseTAPI = True Then
                frmMaster.MakeATAPICall("Hangup")
            Else
                ' Without TAPI, a bare "AT" is written to the modem to end the call.
                frmMaster.SendModemCommand("AT")
            End If

            btnDial.Enabled = True

        Catch ex As Exception
            modCommonFunctions.DebugHandler(ex.TargetSite.Name & SharedData.gFail & ex.Message)
            btnDial.Enabled = True
        End Try

    End Sub
    '******************************************************************************************************
    '* Desc:	button click
    '******************************************************************************************************
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        modFormPositioning.SaveFormPositions(Me.Name)

        ' Hangs up only when a call was placed; Close then runs the Closing handler, which finds
        ' "&Dial" and does not hang up a second time.
        If Me.btnDial.Text = "&Dial" Then 'do noth
        Else
            HangUpLogic()
        End If

        Me.Close()

    End Sub

    Private Sub cbAutoFilter_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbAutoFilter.CheckedChanged

        ' Reloads from the source number, so unchecking restores the unfiltered text and any edits
        ' typed in the box are replaced.
        LoadTextBox()

    End Sub

    Private Sub tbDialOut_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDialOut.TextChanged

    End Sub

End Class
